#!/usr/bin/env bash
# Starts UpdateChecker here, under Mono, with the stand-ins of this folder in place of Windows:
# kernel32's GetVersionEx (kernel32.c, its Windows version from UPDATECHECKER_WINVER), openfiles,
# and Excel and Notepad, registered in Mono's registry (kept in stubs/bin/registry) where the
# program looks for them. Arguments go to the program. Without a DISPLAY it runs under Xvfb.
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
exe=$stubs/../src/bin/Debug/net48/UpdateChecker.exe
[ -f "$exe" ] || dotnet build -nologo -v q "$stubs/../src/UpdateChecker.vbproj" >&2
mkdir -p "$stubs/bin"
[ "$stubs/bin/libkernel32.so" -nt "$stubs/kernel32.c" ] ||
    gcc -shared -fPIC -O2 -Wall -o "$stubs/bin/libkernel32.so" "$stubs/kernel32.c"

export MONO_REGISTRY_PATH=$stubs/bin/registry
register() { # KEY VALUE: the key's default value, in Mono's store (key names in lower case)
    local dir
    dir=$MONO_REGISTRY_PATH/LocalMachine/$(echo "$1" | tr 'A-Z\\' 'a-z/')
    mkdir -p "$dir"
    printf '<values>\n<value name="" type="string">%s</value>\n</values>\n' "$2" > "$dir/values.xml"
}
clsid="{5e7c1b2a-0000-4000-8000-00000000e8ce}"
register 'Software\Classes\Excel.Application\CLSID' "$clsid"
register "Software\\Classes\\CLSID\\$clsid\\LocalServer32" "$stubs/excel.exe"
register 'Software\Classes\Applications\notepad.exe\shell\open\command' "$stubs/windir/system32/notepad.exe %1"

export MONO_IOMAP=all windir=$stubs/windir LD_LIBRARY_PATH=$stubs/bin${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}
if [ -n "$DISPLAY" ]; then
    exec mono "$exe" "$@"
else
    exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$exe" "$@"
fi

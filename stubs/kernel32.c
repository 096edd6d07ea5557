/*
 * Stand-in for Windows' kernel32.dll (GetVersionExA only), for running UpdateChecker under Mono.
 * The Windows version comes from the setting UPDATECHECKER_WINVER, e.g. "6.1.7601 SP1 workstation"
 * or "6.1.7601 SP1 server" (major.minor.build, service pack, product type).
 * Unset, it reports no Windows version: the call fails and the structure is left as it was.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef struct {
    int OSVersionInfoSize, MajorVersion, MinorVersion, BuildNumber, PlatformId;
    char CSDVersion[128];
    short ServicePackMajor, ServicePackMinor, SuiteMask;
    unsigned char ProductType, Reserved;
} OSVERSIONINFOEXA;

int GetVersionExA(OSVERSIONINFOEXA *info)
{
    const char *setting = getenv("UPDATECHECKER_WINVER");
    int major, minor, build, sp = 0;
    char type[32] = "workstation";

    if (setting == NULL || sscanf(setting, "%d.%d.%d SP%d %31s", &major, &minor, &build, &sp, type) < 3)
        return 0;
    info->MajorVersion = major;
    info->MinorVersion = minor;
    info->BuildNumber = build;
    info->PlatformId = 2; /* VER_PLATFORM_WIN32_NT */
    memset(info->CSDVersion, 0, sizeof info->CSDVersion);
    if (sp > 0)
        snprintf(info->CSDVersion, sizeof info->CSDVersion, "Service Pack %d", sp);
    info->ServicePackMajor = (short)sp;
    info->ServicePackMinor = 0;
    info->SuiteMask = 0;
    info->ProductType = strcmp(type, "server") == 0 ? 3 : 1; /* VER_NT_SERVER or VER_NT_WORKSTATION */
    return 1;
}

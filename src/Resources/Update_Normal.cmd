@echo off
REM Installs the Normal updates that Copy_Files_2_add.cmd has copied to %Work_Folder%\Normal:
REM .msu files with wusa, .cab files with dism.
REM Run it as administrator; Update.cmd calls it.
    set dest=/online
    echo Installing Normal updates
    set Work_Folder=WORK_FOLDER
    for %%f in ("%Work_Folder%\Normal\*.msu") do (
        echo %%~nxf
        wusa "%%f" /quiet /norestart
    )
    for %%f in ("%Work_Folder%\Normal\*.cab") do (
        echo %%~nxf
        dism %dest% /norestart /add-package /packagepath:"%%f"
    )

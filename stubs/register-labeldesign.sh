#!/bin/sh
# Stand-in for the Label Design installer's registration: writes SYSTEMMESSAGE02.DLL in the user's
# application-data folder (what Mono gives for Environment.SpecialFolder.ApplicationData:
# $XDG_CONFIG_HOME, else ~/.config) with the folder of LabelDesign.exe and of LabelTasks.exe, so
# that Label Tasks shows Design > Design Labels and launches it.
# Usage: register-labeldesign.sh <folder holding LabelTasks.exe>   (LabelDesign.exe in its LabelDesign/)
set -e
sTasksPath=$(cd "${1:?usage: $0 <folder of LabelTasks.exe>}" && pwd)/
sDesignPath=${sTasksPath}LabelDesign/
[ -f "${sDesignPath}LabelDesign.exe" ] || { echo "No ${sDesignPath}LabelDesign.exe" >&2; exit 1; }
sDataPath=${XDG_CONFIG_HOME:-$HOME/.config}
mkdir -p "$sDataPath"
printf 'AppPath=%s\r\nLabelTasksPath=%s\r\n' "$sDesignPath" "$sTasksPath" > "$sDataPath/SYSTEMMESSAGE02.DLL"
echo "$sDataPath/SYSTEMMESSAGE02.DLL"

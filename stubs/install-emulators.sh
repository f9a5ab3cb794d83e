#!/usr/bin/env bash
# Stand-in (not the real programs) for the eight emulators' installs and for the adb builds that the
# tool ships in its ADB folder. The emulators are host programs that can't run here: each gets only
# its install folder under stubs/local/, holding a copy of Debian's real adb (/usr/bin/adb) under the
# name the tool looks for, and its InstallDir in Mono's registry files, as its installer would write
# it. The ADB folder beside ADBTOOL.exe gets the six source builds and ADB.exe as copies of the same
# adb; AdbWinApi.dll and AdbWinUsbApi.dll are Windows files that can't be had here: empty placeholders.
# Only what is not there yet is laid out.
# Use: MONO_REGISTRY_PATH=DIR stubs/install-emulators.sh [folder of ADBTOOL.exe]
set -e
here=$(cd "$(dirname "$0")" && pwd)
exe_dir=${1:-$here/../src/bin/Debug/net48}
local=$here/local
registry=${MONO_REGISTRY_PATH:-$local/registry}/LocalMachine

놓기() { # copy of Debian's adb, unless the file is there
  mkdir -p "$(dirname "$1")"
  [ -e "$1" ] || cp /usr/bin/adb "$1"
}

설치() { # registry key folder, install folder as stored, adb under it
  놓기 "$2$3"
  mkdir -p "$registry/$1"
  [ -e "$registry/$1/values.xml" ] ||
    printf '<values><value name="InstallDir" type="string">%s</value></values>\n' "$2" > "$registry/$1/values.xml"
}

설치 software/genymobile/genymotion "$local/Genymotion" /tools/adb.exe
설치 software/bluestacks "$local/BlueStacks/" HD-ADB.exe
설치 software/windroy "$local/Windroy/" ADB.exe
설치 software/nox "$local/Nox/" NOX_ADB.exe
설치 software/microvirt/memu "$local/MEmu/" ADB.exe
설치 software/ami/duos "$local/DuOS/" ADB.exe
설치 software/koplayer "$local/KOPlayer" /Tools/ADB.exe
설치 software/tiantian "$local/TianTian" /Tools/ADB.exe

for f in 지니_Adb30.exe 지니_Adb31.exe 윈드_Adb.exe 녹스_Adb.exe 미뉴_Adb.exe KO_Adb.exe ADB.exe; do
  놓기 "$exe_dir/ADB/$f"
done
touch "$exe_dir/ADB/AdbWinApi.dll" "$exe_dir/ADB/AdbWinUsbApi.dll"

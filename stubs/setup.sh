#!/bin/bash
# Installs the stand-ins for a run, after the build: javaloader.exe and reg.exe with their run bit
# into the folder given (default: the program's output folder, which it is started from), a copy
# of the seed device where JAVALOADER_DEVICE points when none is there yet, and the desktop
# software's side: Loader.exe, an OS package for the seed device's model (9700) and one for
# another model (9800), and their AppLoader SearchPaths subkeys (through the reg.exe stand-in).
set -e
here=$(cd "$(dirname "$0")" && pwd)
out=${1:-$here/../src/bin/Debug/net48}
for stub in javaloader reg; do
  cp "$here/$stub/bin/Debug/net48/$stub.exe" "$out/"
  chmod +x "$out/$stub.exe"
done
device=${JAVALOADER_DEVICE:-${TMPDIR:-/tmp}/bbsak-device}
[ -d "$device" ] || cp -r "$here/javaloader/device" "$device"
rim="/Research In Motion"
mkdir -p "$rim/AppLoader"
cp "$here/loader/bin/Debug/net48/Loader.exe" "$rim/AppLoader/"
chmod +x "$rim/AppLoader/Loader.exe"
for package in "9700 5.0.0.1" "9800 6.0.0.1"; do
  java="$rim/Shared/Loader Files/$package/Java"
  mkdir -p "$java"
  for module in net_rim_os net_rim_bb_phone; do
    echo "${package#* }" > "$java/${module}_${package%% *}.cod"
  done
done
(cd "$out" && mono reg.exe IMPORT "$here/searchpaths.reg")

#!/usr/bin/env bash
# Start script: builds (incrementally), points the program's hosts at this machine, lays out the
# stand-in SD card and mounts it at /media/wiisd, starts the stand-in server, Xvfb when there is
# no display, and then the program from its output folder. "start.sh test" runs the tests instead.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
exe=$root/src/bin/Debug/net48/WSMA.exe
server=$root/stubs/server/bin/Debug/net48/WsmServer.exe
if [ "$1" = test ]; then dotnet build "$root/tests/WSMA.Tests.vbproj" -nologo -v q; fi
dotnet build "$root/src/WSMA.vbproj" -nologo -v q
dotnet build "$root/stubs/server/WsmServer.vbproj" -nologo -v q

for host in savegames.example www.savegames.example savehost.example garlenor.com www.garlenor.com \
            garlenor.example www.accounts.example; do
  grep -qE "^127\.0\.0\.1\s+$host\s*$" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts
done

# The SD card (a device): saves of three games from games.def, one of them with a region letter
# outside E/P/J, a folder with no save, and a code that no definition has.
card=/tmp/wiisd-card
rm -rf "$card/private"
for folder in RSCE RMCP RHRJ RLQK ZZZE; do mkdir -p "$card/private/wii/title/$folder"; done
for folder in RSCE RMCP RLQK ZZZE; do head -c 16384 /dev/urandom > "$card/private/wii/title/$folder/data.bin"; done
mkdir -p /media/wiisd
if mountpoint -q /media/wiisd; then umount -l /media/wiisd; fi
mount --bind "$card" /media/wiisd

pkill -f WsmServer.exe || true
(cd "$(dirname "$server")" && exec mono WsmServer.exe > /tmp/wsm-server.log 2>&1) &
until (exec 3<>/dev/tcp/127.0.0.1/80) 2>/dev/null; do sleep 0.2; done

# Xvfb when there is no display: xvfb-run picks a free display number.
run() { if [ -z "$DISPLAY" ]; then xvfb-run -a -s "-screen 0 1280x900x24" "$@"; else "$@"; fi; }
export BROWSER=echo MONO_IOMAP=all
if [ "$1" = test ]; then
  cd "$root/tests/bin/Debug/net48"
  run mono "$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/*/tools/net48/xunit.console.exe | tail -n 1)" \
    WSMA.Tests.exe -noappdomain -parallel none -verbose
  exit
fi
cd "$(dirname "$exe")"
run mono WSMA.exe

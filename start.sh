#!/usr/bin/env bash
# Builds the program and stubs/, sets up the stand-in installation and update folder, and runs the
# program under Mono on the display in DISPLAY. Installed version: standin/install/history.txt;
# served version: standin/web/updates/updates2017/inksep/history.txt. Run-time files go to run/.
set -eu
cd "$(dirname "$0")"
top=$PWD
port=${UPDATE_PORT:-8765}
dotnet build src/inksepupdates.vbproj -o run/bin -v q -nologo
dotnet build stubs/stubs.vbproj -o run/bin -v q -nologo

assets="run/programfiles/corel/Inkseps Importer 1 Assets"
mkdir -p "$assets"
printf '%s\r\n' "$top/standin/install" > "$assets/InksepsImporterUninstall.ini"

rm -rf run/web && cp -r standin/web run/web
folder=run/web/updates/updates2017/inksep
version=$(head -n 1 "$folder/history.txt" | tr -d '\r' | cut -c9-)
echo "Placeholder installer of version $version: no real installer is part of this project." > "$folder/Inkseps Importer $version Final.Exe"

mono run/bin/stubs.exe run/web "$port" &
server=$!
trap 'kill $server' EXIT
sleep 1
MONO_IOMAP=all PROGRAMFILES="$top/run/programfiles" http_proxy="http://127.0.0.1:$port/" mono run/bin/inksepupdates.exe

#!/usr/bin/env bash
# Starts BarkodCE on $DISPLAY with the SQL Server stand-in (port SQLSERVER_PORT, 1433 if unset)
# beside it, and stops the stand-in when the program ends.
set -e
cd "$(dirname "$0")"
if [ ! -f src/bin/Debug/net48/BarkodCE.exe ] || [ ! -f stubs/SqlServer/bin/Debug/net48/SqlServer.exe ]; then
    dotnet build src/BarkodCE.vbproj
    dotnet build stubs/SqlServer/SqlServer.vbproj
fi
port=${SQLSERVER_PORT:-1433}
# The handheld's data folder: cihaznogoster.path, \Program Files\RenvoRa\ under MONO_IOMAP=all.
data="/Program Files/RenvoRa"
mkdir -p "$data"
[ -f "$data/merkez.txt" ] || echo "127.0.0.1,$port" > "$data/merkez.txt"
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe "$port" stubs/SqlServer/data.db &
server=$!
trap 'kill $server' EXIT
# The forms' Tahoma, from Debian's fonts-wine: fonts.conf adds its folder to the system's fonts.
export FONTCONFIG_FILE="$PWD/fonts.conf"
MONO_IOMAP=all mono src/bin/Debug/net48/BarkodCE.exe

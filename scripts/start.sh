#!/bin/bash
# Builds belrefen, starts the database and runs belrefen.exe under Mono on the current display,
# from its own folder. Arguments are handed on (e.g. /config).
set -e
cd "$(dirname "$0")/.."
dotnet build src/belrefen.vbproj
bash scripts/db.sh
bash scripts/printer.sh
export FONTCONFIG_FILE=$PWD/scripts/fonts.conf
cd src/bin/Debug/net48
MONO_IOMAP=all exec mono belrefen.exe "$@"

#!/bin/bash
# Builds the program and runs all tests (needs DISPLAY): starts the private MariaDB server and the
# virtual printer first.
set -e
cd "$(dirname "$0")/.."
bash scripts/db.sh
bash scripts/printer.sh
MONO_IOMAP=all dotnet test tests/belrefen.Tests.vbproj

#!/bin/bash
# Builds the program and runs all tests (needs DISPLAY): starts the private MariaDB server first.
set -e
cd "$(dirname "$0")/.."
bash scripts/db.sh
MONO_IOMAP=all dotnet test tests/belrefen.Tests.vbproj

#!/usr/bin/env bash
# Builds and starts the program against the private MariaDB (settings: src/Saude.ini).
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/db.sh start
dotnet build src/Saude.vbproj -nologo -v q
cd src/bin/Debug/net48
MONO_IOMAP=all exec mono Saude.exe "$@"

#!/usr/bin/env bash
# Builds src, stubs and tests, starts MariaDB (fresh schema and seed) and Xvfb, runs the tests.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/db.sh reset
if [ -n "${SAUDE_DB_PORT:-}" ]; then
  sed "s/^Porta=.*/Porta=$SAUDE_DB_PORT/" src/Saude.ini > "$PWD/.db/Saude.ini"
  export SAUDE_INI="$PWD/.db/Saude.ini"
fi
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :77 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:77
  sleep 1
fi
export MONO_IOMAP=all
dotnet test tests/Saude.Tests.vbproj --logger "console;verbosity=normal" "$@"

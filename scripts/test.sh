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
  Xvfb :77 -screen 0 1280x1024x24 -noreset >/dev/null 2>&1 &
  export DISPLAY=:77
  for i in $(seq 1 50); do [ -e /tmp/.X11-unix/X77 ] && break; sleep 0.2; done
fi
export MONO_IOMAP=all
# A native crash of Mono's drawing library (seen rarely, in its font cache) kills or hangs the
# test host: such a run is tried once more on a fresh database.
for try in 1 2; do
  set +e
  # In a session of its own (process group id in .db/test.pgid), so that only what it started is
  # ended after a crash.
  setsid -w sh -c 'echo $$ > .db/test.pgid; exec timeout -k 10 600 "$@"' sh \
    dotnet test tests/Saude.Tests.vbproj --logger "console;verbosity=normal" "$@" 2>&1 | tee .db/test.log
  rc=${PIPESTATUS[0]}
  set -e
  # A crash of the test host under Mono can still end in "Test Run Successful".
  if [ "$rc" = 124 ] || grep -q "Unhandled Exception\|Test host process crashed\|Test Run Aborted\|Native Crash Reporting" .db/test.log; then
    echo "The test host crashed (try $try)."
    rc=1
    kill -- -"$(cat .db/test.pgid)" 2>/dev/null || true
    [ "$try" = 1 ] && bash scripts/db.sh reset && continue
  fi
  break
done
echo "$(grep -c '^  Passed ' .db/test.log) passed, $(grep -c '^  Failed ' .db/test.log) failed"
exit $rc

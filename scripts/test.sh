#!/usr/bin/env bash
# Builds the whole solution, starts the local PostgreSQL stand-in and runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build PLANMAN.sln -nologo -v q
export MONO_IOMAP=all
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
out=$(mktemp)
set +e
# Each run starts on a freshly loaded database (a killed run leaves its rows behind). Mono's libgdiplus now and then
# aborts in native code, and its file dialog's folder worker (MWFVFS) may end the process when a dialog closes before the
# worker's BeginInvoke (runtime faults, not a test's): such a run is made again. Mono's crash report can hang on the broken
# heap, so a run that has reported a crash is ended after 20 seconds.
export MONO_DEBUG=no-gdb-backtrace
kill_tree() { local c; for c in $(pgrep -P "$1"); do kill_tree "$c"; done; kill -9 "$1" 2>/dev/null; }
for attempt in 1 2 3; do
  if [ -f scripts/db.sh ]; then bash scripts/db.sh --reset; fi
  : > "$out"
  timeout 1800 xvfb-run -a mono "$runner" tests/PLANMAN.Tests/bin/Debug/PLANMAN.Tests.dll -parallel none > "$out" 2>&1 &
  pid=$!
  tail -f --pid=$pid "$out" &
  while kill -0 $pid 2>/dev/null; do
    if grep -q "Native Crash Reporting" "$out"; then sleep 20; kill_tree $pid; break; fi
    sleep 2
  done
  wait $pid
  rc=$?
  sleep 1
  grep -q "Native Crash Reporting\|MWFVFS+WorkerThread" "$out" || break
done
set -e
awk '/Total: [0-9]+/ { gsub(",", ""); for (i = 1; i <= NF; i++) { if ($i == "Total:") t = $(i+1); if ($i == "Failed:") f = $(i+1); if ($i == "Errors:") e = $(i+1) } }
     END { if (t != "") printf "Tests: %d passed, %d failed\n", t - f - e, f + e }' "$out"
rm -f "$out"
exit $rc

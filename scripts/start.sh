#!/usr/bin/env bash
# Starts PLANMAN with the local PostgreSQL stand-in and the sign-in stand-in (under Xvfb where there is no display).
set -euo pipefail
cd "$(dirname "$0")/.."
[ -f PLANMAN/src/bin/Debug/PLANMAN.exe ] || dotnet build PLANMAN.sln -nologo -v q
if [ -f scripts/db.sh ]; then bash scripts/db.sh; fi
export MONO_IOMAP=all
mono stubs/SSO/bin/Debug/SsoStandIn.exe http://127.0.0.1:55480/ >/dev/null &
sso=$!
conn=$(grep -o 'connectionString="[^"]*"' PLANMAN/src/App.config | head -1 | cut -d'"' -f2)
mono stubs/SchedulingService/bin/Debug/SchedulingStandIn.exe http://127.0.0.1:55490/ "$conn" >/dev/null &
sched=$!
trap 'kill $sso $sched 2>/dev/null' EXIT
if [ -n "${DISPLAY:-}" ]; then
  mono PLANMAN/src/bin/Debug/PLANMAN.exe "$@"
else
  xvfb-run -a mono PLANMAN/src/bin/Debug/PLANMAN.exe "$@"
fi

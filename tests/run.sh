#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, runs every test against a private MariaDB
# under Xvfb, and ends with the line "N passed, N failed".
set -uo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
cd "$ROOT"
tests/db.sh start || exit 1
trap 'tests/db.sh stop >/dev/null' EXIT
dotnet build tests/AdmAvc.Tests/AdmAvc.Tests.vbproj -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
PKGS="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: *//')"
RUNNER="$PKGS/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
LOG="$(mktemp)"
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" \
  tests/AdmAvc.Tests/bin/Debug/net48/AdmAvc.Tests.dll -parallel none -noshadow "$@" 2>&1 | tee "$LOG"
LINE="$(grep -E 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' "$LOG" | tail -1)"
TOTAL=$(echo "$LINE" | sed -E 's/.*Total: ([0-9]+).*/\1/'); ERRS=$(echo "$LINE" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
FAILED=$(echo "$LINE" | sed -E 's/.*Failed: ([0-9]+).*/\1/'); SKIPPED=$(echo "$LINE" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
if [ -z "$LINE" ]; then echo "0 passed, 1 failed"; exit 1; fi
FAILED=$((FAILED + ERRS)); PASSED=$((TOTAL - FAILED - SKIPPED))
echo "$PASSED passed, $FAILED failed"
[ "$FAILED" -eq 0 ] && [ "$TOTAL" -gt 0 ]

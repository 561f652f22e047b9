#!/usr/bin/env bash
# Installs what is missing, builds, starts the site (scripts/start.sh) and runs the tests against it.
set -uo pipefail
cd "$(dirname "$0")/.."
bash scripts/start.sh || exit 1
dotnet test tests/QuotationTests.vbproj -nologo 2>&1 | tee .run/test.log
status=${PIPESTATUS[0]}
summary=$(grep -Eo 'Failed: +[0-9]+, Passed: +[0-9]+' .run/test.log | tail -n 1)
[ -n "$summary" ] && echo "$summary" | awk '{gsub(",", ""); print $4 " passed, " $2 " failed"}'
exit "$status"

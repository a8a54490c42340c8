#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono on a virtual display.
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/UKFields.Tests/UKFields.Tests.vbproj -nologo -v q || exit 1
out=tests/UKFields.Tests/bin/Debug/net48
log=$(mktemp)
(cd "$out" && MONO_IOMAP=all timeout 1200 xvfb-run -a -s "-screen 0 1600x1200x24" mono xunit.console.exe UKFields.Tests.dll -noshadow -noappdomain) 2>&1 | tee "$log"
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/echo "xunit: $((\1-\3-\4)) passed, $((\3+\2)) failed, \4 skipped"/p' "$log" | tail -1 | bash
rm -f "$log"
exit $rc

#!/bin/bash
# Builds the sample and its tests, runs the tests under Xvfb and Mono from the program's folder
# (where Form1 finds test.png) and prints the total.
set -e
cd "$(dirname "$0")"
for project in bcscanx/src/bcscanx.vbproj tests/AxBarcodeScanX.Tests tests/bcscanx.Tests; do
    dotnet build "$project" -nologo -v q
done
cd bcscanx/src/bin/Debug/net48
passed=0 failed=0 status=0
for tests in AxBarcodeScanX.Tests bcscanx.Tests; do
    output=$(timeout 600 xvfb-run -a mono "../../../../../tests/$tests/bin/Debug/net48/$tests.exe") || status=1
    echo "$output"
    summary=$(echo "$output" | tail -1)
    if [[ $summary =~ ^([0-9]+)\ passed,\ ([0-9]+)\ failed$ ]]; then
        passed=$((passed + BASH_REMATCH[1])) failed=$((failed + BASH_REMATCH[2]))
    else
        status=1 failed=$((failed + 1))
    fi
done
echo "$passed passed, $failed failed"
exit $status

#!/usr/bin/env bash
# Builds everything and runs the tests under Mono. The runner's summary decides the result:
# Mono may abort while it shuts down after the summary has been printed.
set -u
cd "$(dirname "$0")/.."
dotnet build WWV.slnx -nologo -v q -clp:ErrorsOnly || exit 1
out=$(cd tests/bin/Debug/net48 && PATH="$OLDPWD/tests/opener:$PATH" MONO_IOMAP=all timeout 900 mono Tests.exe -noColor 2>&1)
echo "$out" | sed -n '/^=== TEST EXECUTION SUMMARY/q;p' | grep -v '^\s*at \|^$'
summary=$(echo "$out" | grep -m1 'Tests  Total:') || { echo "no test summary"; exit 1; }
echo "$summary"
total=$(echo "$summary" | sed -E 's/.*Total: ([0-9]+).*/\1/')
failed=$(($(echo "$summary" | sed -E 's/.*Errors: ([0-9]+), Failed: ([0-9]+).*/\1 + \2/')))
others=$(($(echo "$summary" | sed -E 's/.*Skipped: ([0-9]+), Not Run: ([0-9]+).*/\1 + \2/')))
echo "$((total - failed - others)) passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$total" -gt 0 ]

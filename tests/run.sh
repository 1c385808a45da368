#!/usr/bin/env bash
# Builds the program and its tests, runs every test under Mono (in Xvfb where there is no display)
# and ends with the line "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/WindowsApplication1.Tests -nologo -v q -clp:ErrorsOnly || exit 1
cd tests/WindowsApplication1.Tests/bin/Debug/net48
run=(mono xunit.console.exe WindowsApplication1.Tests.dll -noshadow -parallel none)
[ -n "${DISPLAY:-}" ] || run=(xvfb-run -a -s "-screen 0 1280x1024x24" "${run[@]}")
MONO_IOMAP=all "${run[@]}" 2>&1 | tee test-output.txt
status=${PIPESTATUS[0]}
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' test-output.txt | tail -1)
read -r total errors failed skipped <<<"$(echo "$summary" | tr -dc '0-9 ' | tr -s ' ')"
echo "$((${total:-0} - ${errors:-0} - ${failed:-0} - ${skipped:-0})) passed, $((${errors:-0} + ${failed:-0})) failed"
[ -n "$summary" ] && [ "$status" -eq 0 ]

#!/usr/bin/env bash
# Builds the program and its tests, runs them under Mono in a virtual X display with a scratch
# HOME (where the program keeps Stack.dll and its settings), and prints "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/CymeRia.Tests.vbproj -nologo -v q || exit 1
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
results=$(mktemp -d)
HOME="$results" MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x800x24" \
  mono "$runner" tests/bin/Debug/net48/CymeRia.Tests.dll -noshadow -noappdomain -parallel none -xml "$results/results.xml"
rc=$?
summary=$(grep -o '<assembly [^>]*>' "$results/results.xml" 2>/dev/null)
passed=$(sed -n 's/.* passed="\([0-9]*\)".*/\1/p' <<<"$summary")
failed=$(sed -n 's/.* failed="\([0-9]*\)".*/\1/p' <<<"$summary")
echo "${passed:-0} passed, ${failed:-0} failed"
[ "$rc" -eq 0 ] && [ -n "$passed" ] && [ "$passed" -gt 0 ]

#!/usr/bin/env bash
# Builds both programs, the stand-ins and the tests, then runs every test under Mono (in Xvfb).
set -uo pipefail
cd "$(dirname "$0")"
dotnet build All.sln -nologo -v:q || exit 1
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
passed=0; failed=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  out=$(MONO_IOMAP=all xvfb-run -a mono "$runner" "$dll" -noshadow 2>&1); echo "$out"
  line=$(grep -E '  Total: [0-9]+' <<<"$out" | tail -1)
  if [ -z "$line" ]; then failed=$((failed+1)); continue; fi
  n() { grep -Eo "$1: [0-9]+" <<<"$line" | grep -Eo '[0-9]+' || echo 0; }
  passed=$((passed+$(n Total)-$(n Errors)-$(n Failed)-$(n Skipped))); failed=$((failed+$(n Errors)+$(n Failed)))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]

#!/bin/sh
# Builds every part (and the native stand-ins in stubs/), then runs all the tests under Xvfb.
set -e
cd "$(dirname "$0")"
export MONO_IOMAP=all
gcc -shared -fPIC -o stubs/MEAINFY/MEAINFY.DLL stubs/MEAINFY/meainfy.c
for project in 0*/*/*.vbproj; do
  dotnet build -nologo -v quiet "$project"
done
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
passed=0; failed=0
for tests in 0*/tests/bin/Debug/net48/*.Tests.dll; do
  # Each test run gets a registry of its own.
  registry=$(mktemp -d)
  MONO_REGISTRY_PATH=$registry timeout 900 xvfb-run -a mono "$runner" "$tests" -noshadow | tee test.log || true
  rm -rf "$registry"
  summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' test.log | tail -n 1)
  [ -n "$summary" ] || summary="Total: 0, Errors: 1, Failed: 0"
  set -- $(echo "$summary" | tr -dc '0-9 ')
  passed=$((passed + $1 - $2 - $3)); failed=$((failed + $2 + $3))
done
rm -f test.log
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]

#!/bin/bash
# Builds the whole suite, starts the stand-in servers the tests need, runs every
# test project under Mono (xunit.console, under Xvfb) and ends with "N passed, N failed".
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Enterprise.sln -c Release -nologo -v q -clp:ErrorsOnly || { echo "0 passed, 1 failed"; exit 1; }
for s in stubs/*/start.sh; do [ -f "$s" ] && { bash "$s" || echo "stand-in $s did not start"; }; done
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
mkdir -p .run
passed=0; failed=0
for dll in tests/*/bin/Release/*.Tests.dll; do
  [ -f "$dll" ] || continue
  xml=.run/$(basename "$dll" .dll).xml; rm -f "$xml"
  xvfb-run -a -s "-screen 0 1280x1024x24" timeout -k 60 1200 mono "$runner" "$dll" -noshadow -parallel none -xml "$xml"
  if [ -f "$xml" ]; then
    p=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*' | paste -sd+ | bc)
    f=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' failed="[0-9]*"\| errors="[0-9]*"' | grep -o '[0-9]*' | paste -sd+ | bc)
    passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0}))
  else
    echo "no result from $dll"; failed=$((failed + 1))
  fi
done
for s in stubs/*/stop.sh; do [ -f "$s" ] && bash "$s" >/dev/null 2>&1; done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]

#!/usr/bin/env bash
# Builds src and tests, then runs the xunit tests under Mono and Xvfb.
set -eu
cd "$(dirname "$0")"
dotnet build tests/VC1xxCDB.Tests.vbproj -nologo -v q
cd tests/bin/Debug/net48
run_tests() {
  # The program's settings go to a fresh folder, so each run starts from the defaults.
  export XDG_DATA_HOME="$(mktemp -d)"
  MONO_IOMAP=all timeout -k 30 900 xvfb-run -a mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" VC1xxCDB.Tests.dll -noappdomain | tee /tmp/xunit-out.txt
  return ${PIPESTATUS[0]}
}
set +e
run_tests; rc=$?
# Mono now and then aborts inside libgdiplus (freeing a font) and then spins instead of exiting
# until the time limit ends it; such a run is repeated once.
if grep -aq "Native Crash Reporting" /tmp/xunit-out.txt; then
  echo "Mono crashed in native code; the tests run once more."
  run_tests; rc=$?
fi
set -e
line=$(grep -aEo 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' /tmp/xunit-out.txt | tail -1)
if [ -n "$line" ]; then
  t=$(echo "$line" | sed -E 's/Total: ([0-9]+).*/\1/'); e=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
  f=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/'); s=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  echo "$((t - f - s)) passed, $((f + e)) failed, $s skipped"
fi
exit $rc

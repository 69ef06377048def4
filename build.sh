#!/usr/bin/env bash
# Builds every project of the build, then runs the xunit tests under mono and Xvfb.
# Prints "N passed, N failed" last and exits non-zero on a failed build or test.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
mkdir -p stubs/user32/bin && gcc -shared -fPIC -o stubs/user32/bin/libuser32.so stubs/user32/user32.c || { echo "build failed: stubs/user32"; echo "0 passed, 1 failed"; exit 1; }
# One project or test folder a line.
PROJECTS="
SettingsManager/src/SettingsManager.vbproj
002_DimsManager/src/DimsManager.vbproj
001_DFQCONV/src/DFQCONV.vbproj
stubs/PCDLRN/PCDLRN.Stub.vbproj
003_FlexReport2/src/FlexReport2.vbproj
004_XRMonitor/src/XRMonitor.vbproj
"
TESTS="
tests/DimsManager.Tests
tests/DFQCONV.Tests
tests/FlexReport2.Tests
tests/XRMonitor.Tests
"
for p in $PROJECTS $TESTS; do
  dotnet build -nologo -v q -c Debug "$p" || { echo "build failed: $p"; echo "0 passed, 1 failed"; exit 1; }
done
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
results=$(mktemp -d)
status=0
for t in $TESTS; do
  name=$(basename "$t")
  dll="$t/bin/Debug/net48/$name.dll"
  (cd "$(dirname "$dll")" && timeout 900 xvfb-run -a mono "$runner" "$name.dll" -parallel none -noshadow -xml "$results/$name.xml") || status=1
done
python3 - "$results" "$status" <<'PY'
import glob, sys, xml.etree.ElementTree as ET
passed = failed = skipped = 0
for f in glob.glob(sys.argv[1] + "/*.xml"):
    for a in ET.parse(f).getroot().iter("assembly"):
        passed += int(a.get("passed", 0)); failed += int(a.get("failed", 0)) + int(a.get("errors", 0) or 0)
        skipped += int(a.get("skipped", 0))
if failed == 0 and sys.argv[2] != "0":
    failed = 1  # a test run that ended without results (killed, crashed) counts as a failure
print(f"{passed} passed, {failed} failed" + (f", {skipped} skipped" if skipped else ""))
sys.exit(1 if failed or sys.argv[2] != "0" else 0)
PY

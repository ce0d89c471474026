#!/bin/bash
# Builds the program and the tests, makes the tools of stubs/ findable, and runs the tests under Xvfb.
# Prints the closing line "N passed, N failed"; exits non-zero when the build or a test fails.
set -e
cd "$(dirname "$0")/.."
dotnet build -nologo -v q tests/FFCoder.Tests.vbproj
out=tests/bin/Debug/net48
rm -rf "$out/bin" && cp -r stubs/tools "$out/bin"
export PATH="$PWD/$out/bin:$PATH"
export MONO_IOMAP=all
export TMPDIR=$(mktemp -d)
set +e
xvfb-run -a -s "-screen 0 1280x1024x24" mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe \
    "$out/FFCoder.Tests.dll" -parallel none -noshadow 2>&1 | tee "$TMPDIR/tests.log"
rc=${PIPESTATUS[0]}
set -e
line=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+" "$TMPDIR/tests.log" | tail -1)
total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
errors=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
failed=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
skipped=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
if [ -z "$line" ]; then echo "0 passed, 1 failed"; exit 1; fi
echo "$((total - failed - skipped)) passed, $((failed + errors)) failed"
exit $rc

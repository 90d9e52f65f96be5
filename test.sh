#!/bin/bash
# Builds every part and runs every test under Mono (windows under Xvfb).
# Ends with the line "N passed, N failed"; exits non-zero when a build or a test fails.
set -e
cd "$(dirname "$0")"
dotnet build PlmJobManager.slnx -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
tests=$(ls */tests/bin/Debug/net48/*.Tests.dll)
rm -f test-results.xml
set +e
export PATH="$PWD/stubs/bin:$PATH" HOME="$(mktemp -d)"
MONO_IOMAP=all xvfb-run -a mono "$runner" $tests -xml test-results.xml -noshadow
rc=$?
set -e
read passed failed < <(grep -o '<assembly [^>]*' test-results.xml | awk '
  { for (i = 1; i <= NF; i++) { if ($i ~ /^passed=/) { gsub(/[^0-9]/, "", $i); p += $i }
                                if ($i ~ /^failed=/) { gsub(/[^0-9]/, "", $i); f += $i } } }
  END { print p + 0, f + 0 }')
echo "$passed passed, $failed failed"
[ "$rc" -eq 0 ] && [ "$failed" -eq 0 ]

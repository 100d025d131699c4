#!/bin/bash
# The one test command: installs what is missing from Debian, starts the project's own MariaDB
# (scripts/db.sh) and the PDF printer (scripts/printer.sh), builds every part and runs every test
# project (net48 VB xunit under Mono, under Xvfb). Ends with "N passed, N failed".
set -u
ROOT=$(cd "$(dirname "$0")/.." && pwd)
cd "$ROOT"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v mariadbd >/dev/null \
   || ! dpkg -s cups printer-driver-cups-pdf poppler-utils >/dev/null 2>&1; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-devel xvfb xauth mariadb-server cups printer-driver-cups-pdf poppler-utils
fi
scripts/db.sh || exit 1
scripts/printer.sh || exit 1
export MONO_IOMAP=all
passed=0; failed=0
build() {
  if dotnet build "$1" >/tmp/pos-build.log 2>&1; then echo "built $1"; else
    grep -E " error " /tmp/pos-build.log | sort -u | head -20; echo "BUILD FAILED: $1"; failed=$((failed + 1)); fi
}
build 003_POS5/src/Point_Of_Sale/Point_Of_Sale.csproj
build 003_POS5/src/App.vbproj
build 001_ReportDesigner5/example/Example.vbproj
for proj in 002_POSBackup/tests/POSBackup.Tests.vbproj 001_ReportDesigner5/tests/ReportDesigner5.Tests.vbproj \
            003_POS5/tests/POS5.Tests.vbproj; do
  out=$(xvfb-run -a dotnet test "$proj" 2>&1)
  echo "$out" | grep -vE "warning NU1603"
  line=$(echo "$out" | grep -E "(Passed|Failed)! +- Failed: +[0-9]+, Passed: +[0-9]+" | tail -1)
  if echo "$out" | grep -q "Test Run Aborted"; then echo "ABORTED: $proj"; failed=$((failed + 1)); fi
  if [ -z "$line" ]; then
    echo "NO RESULT: $proj"; failed=$((failed + 1))
  else
    failed=$((failed + $(echo "$line" | sed -E 's/.*Failed: +([0-9]+),.*/\1/')))
    passed=$((passed + $(echo "$line" | sed -E 's/.*Passed: +([0-9]+),.*/\1/')))
  fi
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]

#!/usr/bin/env bash
# Restores and builds the solution, then runs every test assembly under tests/ with xunit's
# console runner under Mono, inside one xvfb-run. Last line: "N passed, N failed".
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build ScientificComputing.sln -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe"
mapfile -t asms < <(ls tests/*/bin/Debug/*.Tests.dll 2>/dev/null)
rm -rf TestResults; mkdir -p TestResults
xvfb-run -a bash -c '
  runner=$1; shift; rc=0
  for a in "$@"; do
    n=$(basename "$a" .dll)
    (cd "$(dirname "$a")" && timeout 900 mono "$runner" "$(basename "$a")" -noshadow -parallel none -xml "$OLDPWD/TestResults/$n.xml") || rc=1
  done
  exit $rc' _ "$runner" "${asms[@]}"
rc=$?
count() { cat TestResults/*.xml 2>/dev/null | grep -o '<assembly [^>]*' | grep -o " $1=\"[0-9]*\"" | tr -dc '0-9\n' | awk '{s+=$1} END {print s+0}'; }
passed=$(count passed); failed=$(count failed)
[ ${#asms[@]} -eq $(ls TestResults/*.xml 2>/dev/null | wc -l) ] || { rc=1; failed=$((failed + 1)); }
echo "$passed passed, $failed failed"
[ $rc -eq 0 ] && [ $failed -eq 0 ]

#!/usr/bin/env bash
# Builds the board stand-in of stubs/, the three programs and their tests, then runs every test
# under Mono, one process per test assembly, and prints the totals as "N passed, N failed".
# The forms need an X display (DISPLAY).
set -uo pipefail
cd "$(dirname "$0")"
mkdir -p stubs/bin
gcc -shared -fPIC -O2 -o stubs/bin/libkernel32.so stubs/kernel32.c -lpthread -Wl,-soname,libkernel32.so &&
gcc -shared -fPIC -O2 -o stubs/bin/libMc07A.so stubs/mc07a.c -Lstubs/bin -lkernel32 -lpthread -Wl,-rpath,'$ORIGIN' || exit 1
for project in 001_TorviRel/tests/FormMplInt.Tests.csproj 002_MplSample/tests/MplSample.Tests.csproj 003_ZenlaTia/tests/ZenlaTia.Tests.vbproj; do
	dotnet build "$project" -nologo -v q || exit 1
done
runner="$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
passed=0 failed=0 log=$(mktemp)
for tests in 001_TorviRel/tests/bin/Debug/net48/FormMplInt.Tests.dll 002_MplSample/tests/bin/Debug/net48/MplSample.Tests.dll 003_ZenlaTia/tests/bin/Debug/net48/ZenlaTia.Tests.exe; do
	LD_LIBRARY_PATH="$PWD/stubs/bin" timeout 600 mono "$runner" "$tests" 2>&1 | tee "$log"
	summary=$(grep -ao 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$log" | tail -n 1)
	if [[ -z $summary ]]; then
		echo "$tests: the runner ended without a summary" >&2
		failed=$((failed + 1))
		continue
	fi
	read -r total errors fails skipped <<<"$(grep -o '[0-9]\+' <<<"$summary" | tr '\n' ' ')"
	passed=$((passed + total - errors - fails - skipped))
	failed=$((failed + errors + fails))
done
rm -f "$log"
echo
echo "$passed passed, $failed failed"
[[ $failed -eq 0 ]]

#!/bin/bash
# Builds the three parts, starts the service and the admin site (start.sh), runs the tests under
# Mono, stops both, and ends with one "N passed, N failed" line.
cd "$(dirname "$0")"
dotnet build Security.sln || exit 1
./start.sh || exit 1
trap './start.sh stop' EXIT

packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
tests=tests/Security.Tests/bin/Debug/net48/Security.Tests.dll
# The Providers screen switches the site's application for the rest of its run, so the
# tests tagged Phase=Last run after all the others.
# Mono can abort its timer thread while exiting and then exit non-zero after every test passed,
# so a phase passes on the summary that the runner prints once it has finished, with no error
# and no failure in it.
status=0
: > run/tests.log
for phase in "-notrait Phase=Last" "-trait Phase=Last"; do
    timeout 1200 mono "$runner" "$tests" $phase -noshadow -noappdomain | tee run/phase.log
    cat run/phase.log >> run/tests.log
    grep -q 'Total: [0-9]*, Errors: 0, Failed: 0,' run/phase.log || status=1
done
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' run/tests.log | awk -F'[:,] *' \
    '{ total += $2; failed += $4 + $6 } END { print total - failed " passed, " failed " failed" }'
exit $status

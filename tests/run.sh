#!/usr/bin/env bash
# Builds every part and runs all tests under mono inside xvfb-run.
set -eo pipefail
cd "$(dirname "$0")/.."
dotnet build StressBench.slnx -nologo -v q -clp:ErrorsOnly
runner=$(ls ~/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
rc=0
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Debug/net48/Tests.dll --noresult --inprocess --labels=Before | tee /tmp/nunit.out || rc=$?
sed -n 's/.*Test Count: [0-9]*, Passed: \([0-9]*\), Failed: \([0-9]*\).*/\1 passed, \2 failed/p' /tmp/nunit.out
exit $rc

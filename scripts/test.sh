#!/usr/bin/env bash
# The test command: installs what is missing, builds everything, starts the services, runs every
# test under Mono (xunit.console, inside xvfb-run) and stops the services. Results: TestResults/.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
cd "$root"
bash scripts/install.sh
dotnet build BrameTro.slnx -v q -nologo
bash scripts/services.sh start
trap 'bash scripts/services.sh stop' EXIT
mkdir -p TestResults
xunit=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
set +e
MONO_IOMAP=all timeout 1200 xvfb-run -a mono "$xunit" \
  tests/BrameTroData.Tests/bin/Debug/net48/BrameTroData.Tests.dll \
  tests/LanleVex.Tests/bin/Debug/net48/LanleVex.Tests.dll \
  tests/BrameTro.Tests/bin/Debug/net48/BrameTro.Tests.dll \
  -parallel none -noshadow -xml TestResults/results.xml "$@"
rc=$?
set -e
exit $rc

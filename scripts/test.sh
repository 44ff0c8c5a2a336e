#!/usr/bin/env bash
# The test command: installs what is missing, builds everything, starts the services, runs every
# test under Mono (xunit.console, on a private Xvfb display) and stops the services. Results: TestResults/.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
cd "$root"
bash scripts/install.sh
dotnet build BrameTro.slnx -v q -nologo
bash scripts/services.sh start
trap 'bash scripts/services.sh stop' EXIT
# The runner is copied so that, run without app domains (Mono can hang unloading one), what the
# program writes beside its entry assembly stays in TestResults.
rm -rf TestResults && mkdir -p TestResults
cp -r ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472 TestResults/runner
xunit=TestResults/runner/xunit.console.exe
# The forms need a display: a private Xvfb, waited for until it answers.
n=90; while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
Xvfb :$n -screen 0 1400x900x24 -nolisten tcp -ac -noreset >/tmp/brametro-xvfb.log 2>&1 &
xpid=$!
trap 'kill $xpid 2>/dev/null; bash scripts/services.sh stop' EXIT
for i in $(seq 1 300); do DISPLAY=:$n xdotool getdisplaygeometry >/dev/null 2>&1 && break; sleep 0.2; done
DISPLAY=:$n xdotool getdisplaygeometry >/dev/null || { echo "Xvfb :$n did not answer"; cat /tmp/brametro-xvfb.log; exit 1; }
set +e
DISPLAY=:$n MONO_IOMAP=all timeout 1200 mono "$xunit" \
  tests/BrameTroData.Tests/bin/Debug/net48/BrameTroData.Tests.dll \
  tests/LanleVex.Tests/bin/Debug/net48/LanleVex.Tests.dll \
  tests/BrameTro.Tests/bin/Debug/net48/BrameTro.Tests.dll \
  -parallel none -noshadow -noappdomain -xml TestResults/results.xml "$@"
rc=$?
set -e
exit $rc

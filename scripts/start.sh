#!/usr/bin/env bash
# Starts the program the way a user does: builds, starts the web-service / feed stand-in, then
# runs BrameTro.exe under Mono from its own folder (under xvfb-run when there is no display).
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
cd "$root"
bash scripts/install.sh
dotnet build BrameTro.slnx -v q -nologo
bash scripts/services.sh start
trap 'bash "$root/scripts/services.sh" stop' EXIT
cd 003_BrameTro/src/bin/Debug/net48
x=""; [ -z "$DISPLAY" ] && x="xvfb-run -a"
MONO_IOMAP=all $x mono BrameTro.exe "$@"

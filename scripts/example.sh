#!/usr/bin/env bash
# Runs the data library's example against a throwaway PostgreSQL loaded with the schema.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
cd "$root"
bash scripts/install.sh
dotnet build 001_BrameTroDataData/example -v q -nologo
bash scripts/services.sh start
trap 'bash scripts/services.sh stop' EXIT
mono 001_BrameTroDataData/example/bin/Debug/net48/BrameTroDataExample.exe

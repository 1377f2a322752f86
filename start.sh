#!/usr/bin/env bash
# Installs what is missing, builds, starts the database with the demo rows and starts the example
# host on the current display ($DISPLAY).
set -euo pipefail
cd "$(dirname "$0")"
scripts/setup.sh icupdtadj
dotnet build example/ICUPDTADJ.Example.vbproj -nologo -v q
MONO_IOMAP=all exec mono example/bin/Debug/net48/ICUPDTADJ.Example.exe

#!/usr/bin/env bash
# Installs what is missing, builds, creates the test database and runs the tests under Xvfb,
# with openbox so that the windows take the keyboard focus.
set -euo pipefail
cd "$(dirname "$0")"
scripts/setup.sh icupdtadj_test
dotnet build tests/ICUPDTADJ.Tests.vbproj -nologo -v q
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1920x1080x24" \
  sh -c "openbox >/dev/null 2>&1 & sleep 2; mono $runner tests/bin/Debug/net48/ICUPDTADJ.Tests.dll --noresult"

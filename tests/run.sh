#!/usr/bin/env bash
# Builds CDMS, interops and the tests, then runs the tests with the xunit console runner under mono
# and a virtual display (one thread). Run from anywhere: bash tests/run.sh
set -eu
cd "$(dirname "$0")/CDMS.Tests"
export MONO_IOMAP=all
dotnet build -nologo -v q CDMS.Tests.vbproj
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472)
cd bin/Debug/net48
# The runner sits beside the tests so that Application.StartupPath is the tests' own folder.
cp -u "$runner"/* .
# Drive C: of a Windows host, as the README's start command makes it.
mkdir -p C:/Reports C:/Uploads C:/Recording C:/Images && { [ -e c: ] || ln -s C: c:; } && { [ -e C:/reports ] || ln -s Reports C:/reports; }
xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe CDMS.Tests.dll -parallel none -noshadow -noappdomain "$@"

#!/usr/bin/env bash
# Installs what is missing (mono-devel, xvfb, libgdiplus), builds the program and its tests,
# and runs the tests with xunit's net48 console runner under Mono and Xvfb.
set -e
cd "$(dirname "$0")/.."
if ! dpkg -s mono-devel xvfb libgdiplus >/dev/null 2>&1; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-devel xvfb libgdiplus
fi
dotnet build tests/tests.vbproj -nologo -v q
export MONO_IOMAP=all
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/bin/Debug/net48/tests.dll -parallel none -noappdomain

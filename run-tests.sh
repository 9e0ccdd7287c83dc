#!/bin/bash
# Installs what is needed, builds RouletteHost with its chat client stand-in and its tests, and
# runs the tests on the real form under Xvfb.
set -e
cd "$(dirname "$0")"
need="mono-runtime libmono-system-windows-forms4.0-cil mono-devel libmono-system-xml-linq4.0-cil xvfb xauth gcc"
if ! dpkg -s $need > /dev/null 2>&1; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $need
fi
dotnet build tests/RouletteHost.Tests.vbproj
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
cd tests/bin/Debug/net48
MONO_IOMAP=all xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    RouletteHost.Tests.dll -parallel none -noshadow

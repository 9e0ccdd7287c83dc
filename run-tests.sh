#!/bin/bash
# Installs what is needed, builds RouletteHost with its chat client stand-in and its tests, and
# runs the tests on the real form under Xvfb.
set -e
cd "$(dirname "$0")"
need="mono-runtime libmono-system-windows-forms4.0-cil mono-devel libmono-system-xml-linq4.0-cil xvfb xauth gcc fonts-liberation"
if ! dpkg -s $need > /dev/null 2>&1; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $need
fi
dotnet build tests/RouletteHost.Tests.vbproj
# The form's font, Microsoft Sans Serif, is given as Liberation Sans, as in the README's start.
export FONTCONFIG_FILE="$PWD/fonts.conf"
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
cd tests/bin/Debug/net48
# Mono now and then aborts while finalizers run beside the form (an assertion in jit-info.c, a
# double free in libgdiplus). A large nursery keeps collections, and so finalizers, between the
# tests, where Room.Run collects; a run the runtime still crashes in (a signal, or no end in 15
# minutes) is run again, never a failing test, which ends the run with xunit's own exit code.
export MONO_IOMAP=all MONO_DEBUG=no-gdb-backtrace MONO_GC_PARAMS=nursery-size=256m
for attempt in 1 2 3; do
    status=0
    timeout 900 xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
        RouletteHost.Tests.dll -parallel none -noshadow || status=$?
    if [ $status -lt 124 ]; then exit $status; fi
    echo "The test runner's Mono runtime crashed (status $status); running the tests again." >&2
done
exit $status

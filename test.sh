#!/usr/bin/env bash
# Builds everything and runs all tests under Mono (inside xvfb-run when there is no screen).
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/serial/ptyshim.so stubs/serial/ptyshim.c -ldl
dotnet build HP16S100.sln -nologo -v q
export MONO_IOMAP=all
[ -f stubs/serial/ptyshim.so ] && export LD_PRELOAD=$PWD/stubs/serial/ptyshim.so
run="mono $HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe tests/bin/Debug/net48/HP16S100.Tests.dll -parallel none -noshadow $*"
if [ -z "${DISPLAY:-}" ]; then xvfb-run -a $run; else $run; fi

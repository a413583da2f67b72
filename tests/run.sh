#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono in an Xvfb display.
# Arguments are passed on to the runner: a part of "Class.Method" picks the tests to run.
set -e
cd "$(dirname "$0")/.."
dotnet build tests -nologo -v q
cd tests/bin/Debug/net48
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono WindowsApplication1.Tests.exe "$@"

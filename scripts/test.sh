#!/bin/bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono.
set -e
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build tests -nologo -v q
mono tests/bin/Debug/net48/runner/xunit.console.exe tests/bin/Debug/net48/DorvoRio.Tests.dll -noappdomain

#!/bin/bash
# Builds the program and its tests, starts the PDF printer and the update-site stand-in, and
# runs the tests under Mono on a virtual display.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/BookCollection.Tests.vbproj
scripts/printer.sh
stubs/vendor-site/serve.sh
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
MONO_IOMAP=all xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/BookCollection.Tests.dll

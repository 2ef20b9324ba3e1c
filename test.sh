#!/usr/bin/env bash
# Builds LorviMex with its tests and runs them under NUnit's console runner; the forms need a DISPLAY (Xvfb).
set -e
cd "$(dirname "$0")"
dotnet build tests/LorviMex.Tests -nologo -v q
export PATH="$PWD/stubs:$PATH" MONO_IOMAP=all
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
mono "$packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" --noresult \
  tests/LorviMex.Tests/bin/Debug/net48/LorviMex.Tests.dll

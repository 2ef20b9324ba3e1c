#!/usr/bin/env bash
# Starts LorviMex on this machine (see README.md): builds it and the Task Scheduler stand-in into out/,
# puts the stand-in commands of stubs/ on PATH and points WinDir at windir/ (or the WinDir already set).
set -e
cd "$(dirname "$0")"
for p in src stubs/ScheduleService; do dotnet build "$p" -o out -nologo -v q; done
export WinDir="${WinDir:-$PWD/windir}" PATH="$PWD/stubs:$PATH" MONO_IOMAP=all MONO_TRACE_LISTENER=Console.Out
mkdir -p "$WinDir/Tasks"
exec mono out/LorviMex.exe "$@"

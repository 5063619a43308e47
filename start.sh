#!/usr/bin/env bash
# Builds and starts the program with the licence component's stand-in beside it
# (under xvfb-run when there is no display).
set -e
cd "$(dirname "$0")"
dotnet build SimpleExport.slnx
cp stubs/SSCProtector/bin/Debug/net48/SSCProtector.StandIn.dll SimpleExport/src/bin/Debug/net48/
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then
  exec xvfb-run -a mono SimpleExport/src/bin/Debug/net48/SimpleExport.exe "$@"
fi
exec mono SimpleExport/src/bin/Debug/net48/SimpleExport.exe "$@"

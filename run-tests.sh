#!/usr/bin/env bash
# Builds every project of the solution and runs all tests under Mono and Xvfb.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build SimpleExport.slnx
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
MONO_IOMAP=all xvfb-run -a mono "$runner" \
  Simple.Export/tests/bin/Debug/net48/Simple.Export.Tests.dll \
  SimpleExport/tests/bin/Debug/net48/SimpleExport.Tests.dll | tee /tmp/simpleexport-tests.log
awk '/Total:/ { for (i = 1; i <= NF; i++) { if ($i == "Total:") t += $(i+1); if ($i == "Failed:") f += $(i+1) } }
     END { printf "%d passed, %d failed\n", t - f, f }' /tmp/simpleexport-tests.log

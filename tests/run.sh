#!/usr/bin/env bash
# Builds every part, lays out the run folder, then runs the VB and C# tests under Xvfb from the run folder, as the programs run.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build Backend.slnx
bash data/setup-run.sh
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
cd run
MONO_IOMAP=all xvfb-run -a mono "$runner" VBTests.dll CSharpTests.dll -parallel none

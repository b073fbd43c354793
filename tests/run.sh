#!/usr/bin/env bash
# Builds every part, lays out the run folder, starts the web host, then runs the VB and C# tests
# under Xvfb from the run folder, as the programs run.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build Backend.slnx
bash data/setup-run.sh
bash web/host.sh
trap "bash $PWD/web/host.sh stop" EXIT
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
cd run
# 018 reaches its service's default host through the web host, as its README command does.
http_proxy=http://127.0.0.1:80/ MONO_IOMAP=all xvfb-run -a mono "$runner" VBTests.dll CSharpTests.dll -parallel none

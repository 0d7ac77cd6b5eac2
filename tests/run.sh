#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests with xunit's console runner under Mono.
set -u -o pipefail
cd "$(dirname "$0")"
dotnet build -nologo -v q gcaltoolkit.Tests.vbproj || exit 1
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
out=$(mktemp)
HOME=$(mktemp -d) MONO_IOMAP=all mono "$runner" bin/Debug/net48/gcaltoolkit.Tests.dll -parallel none -noappdomain -verbose "$@" | tee "$out"
rc=$?
awk -F'[ ,:]+' '/Total:/ { for (i = 1; i < NF; i++) { if ($i == "Failed") f = $(i+1); if ($i == "Total") t = $(i+1) } print t - f " passed, " f " failed" }' "$out"
exit $rc

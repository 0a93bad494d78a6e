#!/usr/bin/env bash
# Builds both programs, the sound stand-in and the help file, then runs every test under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/libwinmm.so stubs/winmm.c
(cd 001_20TORI/help && chmcmd 20TORIHelp.hhp > /dev/null)
dotnet build 001_20TORI/Tests/20TORI.Tests.vbproj -nologo -v q
dotnet build 002_Hosenka/Tests/Hosenka.Tests.csproj -nologo -v q
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
# Mono keeps the registry's HKCU under $HOME/.mono, so the tests get a home of their own.
HOME="$(mktemp -d)" LD_LIBRARY_PATH="$PWD/stubs" xvfb-run -a mono "$runner" \
    001_20TORI/Tests/bin/Debug/net48/20TORI.Tests.dll 002_Hosenka/Tests/bin/Debug/net48/Hosenka.Tests.dll

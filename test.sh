#!/usr/bin/env bash
# Builds both programs and runs all their tests. MultiTrim is installed first, as NDS Rom Cleaner
# needs it; the Cleaner's tests open its windows, so they run under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
bash install-multitrim.sh
export MONO_IOMAP=all
dotnet test 002_MultiTrim/tests/MultiTrim.Tests.csproj
xvfb-run -a dotnet test 001_NDSRomCleaner/tests/NDSRomCleaner.Tests.vbproj

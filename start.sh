#!/usr/bin/env bash
# Builds and starts NDS Rom Cleaner, with MultiTrim installed first; under Xvfb where there is no
# display.
set -euo pipefail
cd "$(dirname "$0")"
bash install-multitrim.sh
dotnet build 001_NDSRomCleaner/src/NDSRomCleaner.vbproj -nologo -v q
export MONO_IOMAP=all
exe=001_NDSRomCleaner/src/bin/Debug/net48/NDSRomCleaner.exe
if [ -n "${DISPLAY:-}" ]; then exec mono "$exe"; else exec xvfb-run -a mono "$exe"; fi

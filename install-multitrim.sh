#!/usr/bin/env bash
# Builds MultiTrim and installs it as NDS Rom Cleaner expects: MultiTrim.exe in the system folder
# (Environment.SystemDirectory is "" under Mono, so that is /MultiTrim.exe) and a MultiTrim
# launcher on PATH, which Button1_Click starts by its bare name.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build 002_MultiTrim/src/MultiTrim.csproj -c Release -nologo -v q
cp 002_MultiTrim/src/bin/Release/net48/MultiTrim.exe /MultiTrim.exe
printf '#!/bin/sh\nexec mono /MultiTrim.exe "$@"\n' > /usr/local/bin/MultiTrim
chmod +x /usr/local/bin/MultiTrim

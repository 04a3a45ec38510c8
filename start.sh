#!/usr/bin/env bash
# Builds ChromiumUpdate and starts it under Mono with the stand-ins of stubs/ (see README.md).
# Arguments go to the program: /S is the background update that the scheduled task runs.
set -e
cd "$(dirname "$0")"
dotnet build -v q -nologo src/ChromiumUpdate.vbproj >/dev/null
. stubs/env.sh
mono src/bin/Debug/net48/ChromiumUpdate.exe "$@"

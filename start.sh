#!/usr/bin/env bash
# Builds ChromiumUpdate and starts it under Mono with the stand-ins of stubs/ (see README.md).
# Arguments go to the program: /S is the background update that the scheduled task runs.
set -e
cd "$(dirname "$0")"
for project in src/ChromiumUpdate.vbproj stubs/DownloadServer/DownloadServer.vbproj; do
  dotnet build -v q -nologo "$project" >/dev/null
done
. stubs/env.sh
# The download server stand-in, for as long as the program runs; the setting downloadUrl points at it.
port=${DOWNLOAD_PORT:-8765}
mono stubs/DownloadServer/bin/Debug/net48/DownloadServer.exe "$port" stubs/DownloadServer/build >/dev/null &
server=$!
trap 'kill $server' EXIT
sed -i "/name=\"downloadUrl\"/,/<\/setting>/ s|<value>.*</value>|<value>http://127.0.0.1:$port/dl/Win</value>|" \
  src/bin/Debug/net48/ChromiumUpdate.exe.config
mono src/bin/Debug/net48/ChromiumUpdate.exe "$@"
# Reset restarts the program as a new process; the server stays until that one ends too.
while pgrep -f src/bin/Debug/net48/ChromiumUpdate.exe >/dev/null; do sleep 1; done

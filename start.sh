#!/usr/bin/env bash
# Starts calbeRa on this machine: sets it up (.ci/setup, as root), builds it, and runs it under Mono
# on the X display in DISPLAY (an Xvfb of its own when none is set).
set -eu
cd "$(dirname "$0")"
bash .ci/setup
dotnet build src 2>&1 | grep -E "error|Build succeeded"
if [ -z "${DISPLAY:-}" ]; then
  n=99
  while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
  Xvfb :$n -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:$n
  sleep 2
  echo "No DISPLAY was set: running on Xvfb :$n"
fi
cd src/bin/Debug/net48
LANG=en_US.UTF-8 MONO_IOMAP=all MONO_HELP_VIEWER="$PWD/HelpViewer.exe" exec mono calbeRa.exe

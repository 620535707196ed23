#!/usr/bin/env bash
# Builds the example and starts it on a web folder (created when missing): ./start.sh <web folder>
set -euo pipefail
folder=$(realpath -m "${1:-site}")
cd "$(dirname "$0")"
dotnet build example/Example.vbproj -nologo -v q >/dev/null
MONO_IOMAP=all exec mono example/bin/Debug/net48/Example.exe "$folder"

#!/bin/bash
# Builds File Wipe and starts it: ./run.sh [file]
set -e
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/src/FileWipe.vbproj" -nologo -v q
MONO_IOMAP=all exec mono "$here/src/bin/Debug/net48/FileWipe.exe" "$@"

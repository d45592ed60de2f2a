#!/bin/bash
# Builds File Wipe and its tests and runs the tests: ./test.sh
# The tests write to the registry and to files, so they get a scratch home, registry and temp folder.
set -e
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/tests/FileWipe.Tests.vbproj" -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
scratch=$(mktemp -d)
trap 'rm -rf "$scratch"' EXIT
mkdir "$scratch/tmp"
HOME="$scratch" MONO_REGISTRY_PATH="$scratch/registry" TMPDIR="$scratch/tmp" MONO_IOMAP=all \
  timeout 300 xvfb-run -a mono "$runner" "$here/tests/bin/Debug/net48/FileWipe.Tests.dll"

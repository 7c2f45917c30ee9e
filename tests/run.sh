#!/bin/bash
# Builds CleanMe and its tests, then runs them under Xvfb with HOME and TMPDIR pointed at fresh
# scratch folders: the clean routines delete files there.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build
scratch=$(mktemp -d)
mkdir "$scratch/home" "$scratch/tmp"
touch "$scratch/home/.scratch-home"
env -u XDG_DATA_HOME HOME="$scratch/home" TMPDIR="$scratch/tmp" MONO_IOMAP=all xvfb-run -a dotnet test --no-build

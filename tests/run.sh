#!/bin/bash
# Builds CleanMe and its tests, then runs them under Xvfb with HOME and TMPDIR pointed at fresh
# scratch folders: the clean routines delete files there.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build
scratch=$(mktemp -d)
mkdir "$scratch/home" "$scratch/tmp"
touch "$scratch/home/.scratch-home"
# As root, the tests run without root's right to read any folder, so a folder they make unreadable
# stays so.
asuser=()
[ "$(id -u)" = 0 ] && asuser=(setpriv --bounding-set=-dac_override,-dac_read_search)
env -u XDG_DATA_HOME HOME="$scratch/home" TMPDIR="$scratch/tmp" MONO_IOMAP=all "${asuser[@]}" xvfb-run -a dotnet test --no-build

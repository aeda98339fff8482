#!/usr/bin/env bash
# Builds every part into its own src/bin/.
set -eu
cd "$(dirname "$0")"
for p in */src/*.csproj */src/*.vbproj; do
  dotnet build "$p" -nologo -v q "$@"
done

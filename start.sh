#!/usr/bin/env bash
# Builds DePara and starts it. When the output folder has no database yet, it is made from
# src/LORMETRA.sql and the sample products in stubs/, with their pictures as IMAGENS/.
set -e
cd "$(dirname "$0")"
dotnet build src
out=src/bin/Debug/net48
if [ ! -f "$out/lormetra.sdf" ]; then
    cat src/LORMETRA.sql stubs/sample.sql | sqlite3 "$out/lormetra.sdf"
    cp -r stubs/IMAGENS "$out/IMAGENS"
fi
MONO_IOMAP=all exec mono "$out/DePara.exe"

#!/usr/bin/env bash
# Installs and starts what the program needs, builds it, and starts it from its build output folder
# (the program loads its pictures by bare file name).
cd "$(dirname "$0")" || exit 1
. ./setup.sh || exit 1
dotnet build src/FenvoVia.vbproj || exit 1
cd src/bin/Debug/net48 && exec mono FenvoVia.exe

#!/usr/bin/env bash
# Installs and starts what the program needs, builds it, and starts it from its build output folder
# (the program loads its pictures by bare file name).
cd "$(dirname "$0")" || exit 1
. ./setup.sh || exit 1
dotnet build src/FenvoVia.vbproj || exit 1
# The TCP print server's address (a setting of the build output) points at this machine, by its name:
# the server listens on the address that this machine's name resolves to.
sed -i "s#<value>192.168.0.172</value>#<value>$(hostname)</value>#" src/bin/Debug/net48/FenvoVia.exe.config
cd src/bin/Debug/net48 && exec mono FenvoVia.exe

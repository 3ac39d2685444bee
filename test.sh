#!/usr/bin/env bash
# Installs and starts what the tests need, builds, and runs the tests.
cd "$(dirname "$0")" || exit 1
. ./setup.sh || exit 1
dotnet test tests/FenvoVia.Tests

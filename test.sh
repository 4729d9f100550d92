#!/usr/bin/env bash
# Builds both parts and the example, then runs all tests.
cd "$(dirname "$0")" && source ./setup.sh || exit 1
dotnet test

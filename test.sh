#!/bin/bash
# Builds the sample and its tests, runs the tests under Xvfb and Mono, and prints the total.
set -e
cd "$(dirname "$0")"
dotnet build 003_bcscanx/src/bcscanx.vbproj -nologo -v q

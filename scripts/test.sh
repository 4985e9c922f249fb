#!/usr/bin/env bash
# Builds everything and runs the tests with the stand-ins up.
set -e
source "$(dirname "$0")/stubs.sh"
xvfb-run -a -s "-screen 0 1400x900x24" dotnet test "$here/tests" -nologo

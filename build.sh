#!/bin/sh
# Builds the four programs, their tests and the stand-ins in stubs/.
set -e
cd "$(dirname "$0")"
dotnet build tools.slnx -nologo -v q

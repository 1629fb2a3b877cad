#!/bin/sh
# Builds the four programs, their tests and the stand-ins in stubs/.
set -e
cd "$(dirname "$0")"
mkdir -p stubs/bin
gcc -shared -fPIC -O2 -o stubs/bin/libwin32.so stubs/win32.c
gcc -O2 -o stubs/bin/vtex.exe stubs/vtex.c
gcc -O2 -o stubs/bin/xwad.exe stubs/xwad.c
dotnet build tools.slnx -nologo -v q

#!/usr/bin/env bash
# Builds the SBSDK_API.DLL stand-in (a native shared library) into stubs/SBSDK_API/bin/;
# 002_Project1 copies it and SBSDK_API.ini beside Project1.exe.
set -euo pipefail
cd "$(dirname "$0")"
mkdir -p bin
gcc -shared -fPIC -O2 -Wall -o bin/SBSDK_API.DLL sbsdk_api.c

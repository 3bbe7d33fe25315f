#!/usr/bin/env bash
# Builds libptyshim.so (LD_PRELOAD it to let Mono's SerialPort open a pseudo-terminal).
set -euo pipefail
cd "$(dirname "$0")"
gcc -shared -fPIC -O2 -o libptyshim.so ptyshim.c -ldl

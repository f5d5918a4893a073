#!/usr/bin/env bash
# Builds every part into bin/: the user32 stand-in (native), the Control Panel stand-in and the solution.
set -euo pipefail
cd "$(dirname "$0")"
mkdir -p bin
if [ -f stubs/user32/user32.c ]; then
  cc -shared -fPIC -O2 -o bin/libuser32.so stubs/user32/user32.c -lX11 -lXss -lXext -lXRes
fi
install -m 755 stubs/ControlPanel/rundll32 bin/rundll32
dotnet build ZennoTra.slnx -nologo -v q

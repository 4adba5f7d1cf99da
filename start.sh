#!/usr/bin/env bash
# Starts CAT-F with the stand-ins from stubs/ (run as root), under Xvfb where there is no display.
set -e
cd "$(dirname "$0")"
stubs/setup.sh
dotnet build src -nologo -v q
cd src/bin/Debug/net48
export MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then exec mono CAT-F.exe; else exec xvfb-run -a mono CAT-F.exe; fi

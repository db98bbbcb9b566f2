#!/usr/bin/env bash
# Starts the program: prepares the machine (setup.sh), builds, and opens the main window.
set -euo pipefail
cd "$(dirname "$0")"
bash setup.sh
dotnet build src/norbelor.vbproj -nologo -v q -clp:ErrorsOnly
MONO_IOMAP=all tmp=/tmp exec mono src/bin/Debug/net48/norbelor.exe

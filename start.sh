#!/usr/bin/env bash
# Starts EVRAZO under Mono (builds it first when it is not built); arguments go to the program.
here=$(cd "$(dirname "$0")" && pwd)
exe="$here/001_EVRAZO/src/bin/Release/net48/EVRAZO.exe"
[ -f "$exe" ] || dotnet build "$here/EVRAZO.sln" -c Release -v q -nologo || exit 1
# Help.ShowHelp opens EVRAZO.chm in xchm through stubs/hh; without the mime-types manager its wxWidgets shows .htm pages as HTML.
export MONO_HELP_VIEWER="$here/stubs/hh/hh" wx_filesys_no_mimetypesmanager=1
export MONO_IOMAP=all PATH="$here/stubs/iexplore:$PATH"
cd "$(dirname "$exe")"
if [ -n "${DISPLAY:-}" ]; then exec mono EVRAZO.exe "$@"; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono EVRAZO.exe "$@"; fi

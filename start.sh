#!/bin/sh
# Starts the program under Xvfb with the stand-ins from stubs/ (see README).
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/SysaRio/src/SysaRio.vbproj" -nologo -v q >/dev/null || exit 1
"$here/stubs/vendor/setup.sh" || exit 1
export PATH="$here/stubs/bin:$PATH" MONO_IOMAP=all
exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$here/SysaRio/src/bin/Debug/net48/SysaRio.exe" "$@"

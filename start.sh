#!/usr/bin/env bash
# Starts the program: ./start.sh <data folder> <client> <return type: 9, 10 or 14> <year>
# Builds it when it isn't built, brings up the stand-in services of stubs/ (they stay up; stop them
# with stubs/stop-services.sh), puts the PDF reader stand-in on PATH and runs App.exe from its
# output folder (the e-file checkers load their schemas from there), under Xvfb without a display.
set -e
root=$(cd "$(dirname "$0")" && pwd)
out=$root/fenroria/src/bin/Debug/net48
[ -e "$out/App.exe" ] || dotnet build "$root/fenroria/src/App.vbproj" -nologo -v:q -clp:ErrorsOnly
sh "$root/stubs/start-services.sh"
data=$(cd "$1" && pwd)
shift
cd "$out"
export MONO_IOMAP=all PATH="$root/stubs/bin:$PATH"
if [ -n "${DISPLAY:-}" ]; then exec mono App.exe "$data" "$@"; fi
exec xvfb-run -a mono App.exe "$data" "$@"

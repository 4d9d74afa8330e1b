#!/bin/bash
# Builds System Restore Manager and its stand-ins, then either runs the tests or starts the
# program, both with the Windows host's stand-ins from stubs/:
#   ./run.sh test     builds and runs all the tests
#   ./run.sh start    starts the program (on $DISPLAY, or on a new Xvfb when none is set)
set -e
root=$(cd "$(dirname "$0")" && pwd)
cd "$root"
# The tests' project builds the program too; the start needs the program alone.
project=tests/Tests.vbproj
[ "$1" = start ] && project=src/SystemRestoreManager.vbproj
dotnet build $project -nologo -v q
gcc -shared -fPIC -o stubs/bin/libSrclient.so stubs/srclient.c

# The Windows host's environment, shared by the start and the tests.
export SRM_SEED="$root/stubs/seed"
# The tests start from a fresh copy of the seed; the start keeps its state in .state between runs.
export SRM_STATE="$root/.state"
[ "$1" = test ] && SRM_STATE="$root/.state-test" && rm -rf "$SRM_STATE"
[ -d "$SRM_STATE" ] || cp -r "$SRM_SEED" "$SRM_STATE"
export MONO_REGISTRY_PATH="$SRM_STATE/registry"
export PATH="$root/stubs/bin:$PATH"
export LD_LIBRARY_PATH="$root/stubs/bin${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export windir='C:\Windows'
export LANG=de_DE.UTF-8
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then
    Xvfb :99 -screen 0 1024x768x24 >/dev/null 2>&1 &
    trap "kill $!" EXIT
    export DISPLAY=:99
    sleep 1
fi

case "$1" in
test)
    mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
        tests/bin/Debug/net48/Tests.dll -parallel none -noappdomain "${@:2}" ;;
start)
    mono src/bin/Debug/net48/SystemRestoreManager.exe ;;
*)
    echo "usage: ./run.sh test|start" >&2; exit 2 ;;
esac

# README's test command: builds, brings up the stand-ins (stubs/standins.sh) on a fresh database in
# a new folder, and runs the tests under Xvfb.
set -e
cd "$(dirname "$0")/.."
dotnet build stubs/SqlServer
dotnet build tests/WheelBC.Tests
export WHEELBC_RUN=$(mktemp -d)
. stubs/standins.sh "$WHEELBC_RUN"
trap 'kill $(jobs -p) 2>/dev/null' EXIT
LD_PRELOAD="$run/ptymodem.so" xvfb-run -a dotnet test tests/WheelBC.Tests --no-build

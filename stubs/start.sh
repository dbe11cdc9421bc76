# Starts WheelBC here: brings up every stand-in (stubs/standins.sh) in ${WHEELBC_RUN:-/tmp/wheelbc},
# then the program; the stand-ins stop when it closes.
cd "$(dirname "$0")/.."
. stubs/standins.sh "${WHEELBC_RUN:-/tmp/wheelbc}"
trap 'kill $(jobs -p) 2>/dev/null' EXIT
LD_PRELOAD="$run/ptymodem.so" mono src/bin/Debug/net48/WheelBC.exe

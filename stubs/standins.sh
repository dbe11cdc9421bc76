# Brings up every stand-in in folder $1, in the background of the shell that sources it:
#   - the SQL Server stand-in on 127.0.0.1,1433 (src/App.config) over $1/WheelBC.db; a new database
#     gets its Settings row pointed at the stand-ins below and bond code pattern WBC%;
#   - four socat pseudo-terminal pairs: $1/left-in, right-in, left-out, right-out are the program's
#     ends, $1/left-in.device and the like the scanners' and output devices' ends;
#   - the I/O board's input file $1/io-input, holding 1 (the PLC is ready);
#   - $1/ptymodem.so, to be loaded with LD_PRELOAD by the program (stubs/ptymodem.c).
# Usage: . stubs/standins.sh FOLDER   (needs dotnet build done first)
stubs=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
run=$1
mkdir -p "$run"
gcc -shared -fPIC -o "$run/ptymodem.so" "$stubs/ptymodem.c" -ldl
for port in left-in right-in left-out right-out; do
    socat pty,raw,echo=0,link="$run/$port" pty,raw,echo=0,link="$run/$port.device" &
done
[ -f "$run/io-input" ] || echo 1 > "$run/io-input"
cat > "$run/here.sql" <<SQL
UPDATE Settings SET Left_Scanner_In_PortName='$run/left-in', Right_Scanner_In_PortName='$run/right-in',
    Left_Scanner_Out_PortName='$run/left-out', Right_Scanner_Out_PortName='$run/right-out',
    Left_Scanner_In_Live=1, Right_Scanner_In_Live=1, Left_Scanner_Out_Live=1, Right_Scanner_Out_Live=1,
    IOConnectionString='$run/io-input', Live_IO=1 WHERE ID=1;
INSERT INTO BondCodes (BondCode) VALUES ('WBC%');
SQL
mono "$stubs/SqlServer/bin/Debug/net48/SqlServer.exe" 1433 "$run/WheelBC.db" "$stubs/../src/Database.sql" "$run/here.sql" &
for i in $(seq 50); do
    [ -e "$run/right-out.device" ] && (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && break
    sleep 0.2
done

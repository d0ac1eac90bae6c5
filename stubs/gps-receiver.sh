#!/bin/bash
# Stand-in for the GPS receiver (a serial device): a socat pseudo-terminal pair whose one end the
# program opens as its serial port, while this script writes NMEA 0183 sentences (GGA, GSA, GSV and
# RMC, with their checksums) into the other end once a second.
#
# usage: stubs/gps-receiver.sh [PORT]          (runs until stopped with Ctrl-C or kill)
#   PORT      the port the program opens, default /dev/ttyUSB-GPS. Mono's serial port list
#             (SerialPort.GetPortNames) offers /dev/ttyS*, /dev/ttyUSB* and /dev/ttyACM*, so a name
#             under /dev/ttyUSB appears in the GPS settings (creating it under /dev needs root).
#   GPS_LAT, GPS_LON   position in decimal degrees (negative = south/west), default Amersfoort NL
#   GPS_ALT            altitude in metres, default 3.5
#   GPS_FEED           the script's own end of the pair, default /tmp/gps-receiver.feed
# Needs socat and gcc (apt-get install -y socat gcc). Mono's SerialPort.Open asks the port for its
# modem lines (ioctl TIOCMGET), which a pseudo-terminal refuses with ENOTTY ("Inappropriate ioctl
# for device"): the program opens the port only when started with the preload library
# pty-modem-lines.c, which this script builds into stubs/bin/pty-modem-lines.so when that is missing or older:
#   LD_PRELOAD=$PWD/stubs/bin/pty-modem-lines.so MONO_IOMAP=all mono src/bin/Debug/net48/App.exe
PORT=${1:-/dev/ttyUSB-GPS}
FEED=${GPS_FEED:-/tmp/gps-receiver.feed}
LAT=${GPS_LAT:-52.1551744}
LON=${GPS_LON:-5.3872062}
ALT=${GPS_ALT:-3.5}

LIB=$(dirname "$0")/bin/pty-modem-lines.so
[ "$LIB" -nt "$(dirname "$0")/pty-modem-lines.c" ] || { mkdir -p "$(dirname "$LIB")" &&
    gcc -shared -fPIC -o "$LIB" "$(dirname "$0")/pty-modem-lines.c" -ldl; } || exit 1

socat pty,raw,echo=0,link="$PORT" pty,raw,echo=0,link="$FEED" &
SOCAT=$!
trap 'kill $SOCAT $DRAIN 2>/dev/null; exit 0' INT TERM EXIT
for _ in $(seq 50); do [ -e "$PORT" ] && [ -e "$FEED" ] && break; sleep 0.1; done
[ -e "$PORT" ] || { echo "gps-receiver: socat could not create $PORT" >&2; exit 1; }

# Keep the program's end open, so the pair stays up while the program closes and reopens the port.
exec 3<>"$PORT"
# The feed end: sentences go out through it, and what the program sends to the receiver is read
# and dropped.
exec 4<>"$FEED"
cat <&4 >/dev/null &
DRAIN=$!

# Exclusive-or of the characters between "$" and "*", as two hex digits.
checksum() {
    local s=$1 c=0 i o
    for ((i = 0; i < ${#s}; i++)); do
        printf -v o '%d' "'${s:i:1}"
        ((c ^= o))
    done
    printf '%02X' "$c"
}

sentence() {
    printf '$%s*%s\r\n' "$1" "$(checksum "$1")" >&4
}

# ddmm.mmmm,N / dddmm.mmmm,E as NMEA writes them.
LATF=$(awk -v v="$LAT" 'BEGIN { a = v < 0 ? -v : v; d = int(a); printf "%02d%07.4f,%s", d, (a - d) * 60, (v < 0 ? "S" : "N") }')
LONF=$(awk -v v="$LON" 'BEGIN { a = v < 0 ? -v : v; d = int(a); printf "%03d%07.4f,%s", d, (a - d) * 60, (v < 0 ? "W" : "E") }')

echo "gps-receiver: NMEA at $LAT $LON on $PORT (choose that port at 4800 baud or any rate)"
while kill -0 $SOCAT 2>/dev/null; do
    T=$(date -u +%H%M%S).00
    D=$(date -u +%d%m%y)
    sentence "GPGGA,$T,$LATF,$LONF,1,08,0.9,$ALT,M,46.9,M,,"
    sentence "GPGSA,A,3,04,05,09,12,14,17,22,24,,,,,1.8,0.9,1.5"
    sentence "GPGSV,2,1,08,04,45,120,42,05,30,200,40,09,60,300,45,12,15,045,35"
    sentence "GPGSV,2,2,08,14,25,090,38,17,50,250,44,22,10,330,30,24,70,010,47"
    sentence "GPRMC,$T,A,$LATF,$LONF,0.0,0.0,$D,,,A"
    sleep 1
done

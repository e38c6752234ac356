#!/usr/bin/env bash
# Stands in for the caller-ID modem on the serial port PORT.INI names (a device: the program sends
# it AT commands and reads the lines it sends). A pseudo-terminal made by socat, linked as
# <folder>/modem, answers every command line with OK; "call" makes it ring and send the caller's
# block (RING, DATE = MMDD, TIME = HHMM, NMBR = number, RING) as a modem with caller ID on does.
# PORT.INI in the folder (the program's working folder) names it; socat's pid is in modem.pid.
#   modem.sh [stop] [folder]         start (or stop: also removes PORT.INI)
#   modem.sh call NUMBER [folder]    a call from NUMBER
#   folder: default the program's build folder
set -u
S=$(realpath "$0")
cd "$(dirname "$S")/../.."
DUR=start; case "${1:-}" in stop|call|serve) DUR=$1; shift ;; esac
NO=""; [ $DUR = call ] && { NO=$1; shift; }
K=$(realpath "${1:-002_TelneVik/src/bin/Debug/net48}")
if [ $DUR = serve ]; then
  # Runs under socat, its input and output the modem's line; calls come through modem.fifo.
  exec 3<>"$K/modem.fifo"
  while true; do
    read -r -d $'\r' -t 0.2 L; R=$?
    [ $R = 0 ] && [ -n "$L" ] && printf 'OK\r\n'
    [ $R = 1 ] && exit 0
    if read -r -t 0.1 N <&3; then
      printf 'RING\r\n\r\nDATE = %s\r\nTIME = %s\r\nNMBR = %s\r\n\r\nRING\r\n' "$(date +%m%d)" "$(date +%H%M)" "$N"
    fi
  done
fi
if [ $DUR = call ]; then
  [ -p "$K/modem.fifo" ] || { echo "the modem stand-in is not running in $K"; exit 1; }
  echo "$NO" >"$K/modem.fifo"; exit 0
fi
[ -f "$K/modem.pid" ] && kill "$(cat "$K/modem.pid")" 2>/dev/null
rm -f "$K/modem" "$K/modem.pid" "$K/modem.fifo" "$K/PORT.INI"
[ $DUR = stop ] && exit 0
command -v socat >/dev/null || { apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq socat >/dev/null || exit 1; }
mkfifo "$K/modem.fifo"
setsid socat PTY,link="$K/modem",raw,echo=0 EXEC:"bash $S serve $K" </dev/null >/dev/null 2>&1 &
echo $! >"$K/modem.pid"
for _ in $(seq 50); do [ -e "$K/modem" ] && break; sleep 0.1; done
[ -e "$K/modem" ] || { echo "socat made no pseudo-terminal"; exit 1; }
printf '%s\n' "$K/modem" >"$K/PORT.INI"

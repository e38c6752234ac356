#!/usr/bin/env bash
# Stands in for the serial fiscal register of telnevik.ini's register modes BARKOD, KDV and SPEEDY
# (a device on a serial port: the program writes text lines to it and reads nothing back). A
# pseudo-terminal made by socat, linked as <folder>/seri_kasa, appends every line it receives to
# <folder>/seri_kasa.log. kdvbarkod.ini in the folder (the program's working folder) points Port= at
# it; socat's pid is in seri_kasa.pid. "stop" ends it and removes kdvbarkod.ini again.
#   seri_kasa.sh [stop] [folder]     folder: default the program's build folder
set -u
cd "$(dirname "$0")/../.."
DUR=start; [ "${1:-}" = stop ] && { DUR=stop; shift; }
K=$(realpath "${1:-002_TelneVik/src/bin/Debug/net48}")
[ -f "$K/seri_kasa.pid" ] && kill "$(cat "$K/seri_kasa.pid")" 2>/dev/null
rm -f "$K/seri_kasa" "$K/seri_kasa.pid" "$K/kdvbarkod.ini"
[ $DUR = stop ] && exit 0
command -v socat >/dev/null || { apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq socat >/dev/null || exit 1; }
setsid socat -u PTY,link="$K/seri_kasa",raw,echo=0 OPEN:"$K/seri_kasa.log",creat,append </dev/null >/dev/null 2>&1 &
echo $! >"$K/seri_kasa.pid"
for _ in $(seq 50); do [ -e "$K/seri_kasa" ] && break; sleep 0.1; done
[ -e "$K/seri_kasa" ] || { echo "socat made no pseudo-terminal"; exit 1; }
printf 'Port=%s\nHız=9600\nSure=10\n' "$K/seri_kasa" >"$K/kdvbarkod.ini"

#!/bin/sh
# Stands in for the maker's update server, from which the program's update (Tanimlar's
# "Güncelleme") downloads <address>TelneVik.rar: serves a folder (default: dosyalar/ next to this
# file) over HTTP on 127.0.0.1 (port default 8087), so the address is http://127.0.0.1:8087/.
# Put the update archive there as TelneVik.rar; the winrar stand-in (stubs/WinRar) reads ZIP, so
# a ZIP under that name serves: cd <new files> && zip -r <folder>/TelneVik.rar .
# Usage: sh guncelleme.sh [port] [folder]
cd "${2:-$(dirname "$0")/dosyalar}" && exec python3 -m http.server "${1:-8087}" --bind 127.0.0.1

#!/bin/sh
# Stands in for the printer the program prints to: sinifmatbu.YAZDIR writes a receipt as a text
# file and runs "sfatyaz.bat <file>". Each job is kept as basilan/<time>-<file> in the working
# folder (the program deletes its *.TXT files at start).
mkdir -p basilan && cp "$1" "basilan/$(date +%Y%m%d%H%M%S%N)-$(basename "$1")"

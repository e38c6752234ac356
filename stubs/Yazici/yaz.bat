#!/bin/sh
# Stands in for the printer of the instalment forms (TAKSIT_ODE, YAZDIRCEKSEN: "yaz.bat <file>"):
# each job is kept as basilan/<time>-<file> in the working folder.
mkdir -p basilan && cp "$1" "basilan/$(date +%Y%m%d%H%M%S%N)-$(basename "$1")"

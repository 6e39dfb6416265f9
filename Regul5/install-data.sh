#!/usr/bin/env bash
# Puts the shipped configuration (Default.kfg, Bilder/, Ljud/) into the program's data folder:
# CommonApplicationData\JALVELIN\SimuleringDemo, which Mono maps to /usr/share/JALVELIN/SimuleringDemo.
set -euo pipefail
src="$(cd "$(dirname "$0")" && pwd)/data"
dest="${REGUL5_DATA:-/usr/share/JALVELIN/SimuleringDemo}"
mkdir -p "$dest"
cp -r "$src/Default.kfg" "$src/Bilder" "$src/Ljud" "$dest/"

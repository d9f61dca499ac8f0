#!/usr/bin/env bash
# Stand-in for the CODE39 barcode font that the clinic's PCs have installed: Form6 draws barcodes
# only with a font whose family is exactly "CODE39". This takes the Code 39 font of npm's
# @fontsource/libre-barcode-39, names it CODE39 with Debian's python3-fonttools, saves it as a .ttf
# in ~/.fonts and refreshes the font cache.
set -euo pipefail
work=$(mktemp -d)
trap 'rm -rf "$work"' EXIT
(cd "$work" && npm pack --silent @fontsource/libre-barcode-39@5 > /dev/null && tar xzf ./*.tgz)
mkdir -p "$HOME/.fonts"
/usr/bin/python3 - "$work/package/files/libre-barcode-39-latin-400-normal.woff" "$HOME/.fonts/CODE39.ttf" <<'PY'
import sys
from fontTools.ttLib import TTFont
font = TTFont(sys.argv[1])
font.flavor = None
for record in font["name"].names:
    if record.nameID in (1, 4, 6, 16):
        record.string = "CODE39"
font.save(sys.argv[2])
PY
fc-cache -f > /dev/null

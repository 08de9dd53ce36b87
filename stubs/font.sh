#!/bin/sh
# Stand-in for the font that Form2 and Form3 load, c:\dados\PUSSYFOO.ttf and c:\dados\pussyfoo.ttf,
# which can't be had: copies Debian's DejaVu Sans under both names into the folder given (default: here).
cd "${1:-.}" || exit 1
for name in 'c:\dados\PUSSYFOO.ttf' 'c:\dados\pussyfoo.ttf'; do
  cp /usr/share/fonts/truetype/dejavu/DejaVuSans.ttf "$name" || exit 1
done

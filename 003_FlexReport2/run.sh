#!/usr/bin/env bash
# Starts the converter (FlexReport2.exe, built by build.sh) under mono with its arguments, in the
# current folder, and under xvfb-run when there is no display.
# The code reads and writes fixed Windows paths of its install folder, spelled several ways
# (C:\Hexagon\FlexReport2, c:\..., C:\hexagon\flexreport2, C:\AppVendor\..., C:\Example\...).
# Under Mono with MONO_IOMAP=all such a relative path is opened as C:/Hexagon/FlexReport2/... in
# the working folder, but File.Exists takes it as one file name with backslashes. So this script
# makes the folder C:/Hexagon/FlexReport2 here, links for the other spellings of the folder, and
# for every spelling of a file that the code names a link of that name to the file in the
# folder: put the exchange file flexreport2.txt, Klingelnberg_ref.txt and CSV_TaylorHobson.txt in
# C:/Hexagon/FlexReport2.
set -u
exe="$(cd "$(dirname "$0")" && pwd)/src/bin/Debug/net48/FlexReport2.exe"
dir="$PWD/C:/Hexagon/FlexReport2"
mkdir -p "$dir"
[ -e c: ] || ln -s C: c:
for v in hexagon AppVendor appvendor Example; do [ -e "C:/$v" ] || ln -s Hexagon "C:/$v"; done
for p in Flexreport2 flexreport2; do [ -e "C:/Hexagon/$p" ] || ln -s FlexReport2 "C:/Hexagon/$p"; done
link() { ln -sfn "$dir/$1" "$2"; }
for p in 'c:\Hexagon\FlexReport2\flexreport2.txt' 'C:\hexagon\flexreport2\flexreport2.txt' \
         'C:\appvendor\flexreport2\flexreport2.txt' 'c:\AppVendor\FlexReport2\flexreport2.txt' \
         'c:\Example\FlexReport2\flexreport2.txt' 'C:\Example\flexreport2\flexreport2.txt' \
         'C:\Hexagon\FlexReport2\FlexReport2.txt'; do link flexreport2.txt "$p"; done
for p in 'C:\Hexagon\Flexreport2\Klingelnberg_ref.txt' 'C:\AppVendor\Flexreport2\Klingelnberg_ref.txt'; do
  link Klingelnberg_ref.txt "$p"; done
for p in 'C:\Hexagon\FlexReport2\CSV_TaylorHobson.txt' 'C:\AppVendor\FlexReport2\CSV_TaylorHobson.txt'; do
  link CSV_TaylorHobson.txt "$p"; done
link pcdimp.txt 'C:\hexagon\flexreport2\pcdimp.txt'
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
  exec mono "$exe" "$@"
else
  exec xvfb-run -a mono "$exe" "$@"
fi

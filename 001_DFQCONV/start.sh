#!/usr/bin/env bash
# Starts the folder monitor under mono, with its build folder as its working folder (its settings
# file SettingsFileMonitor.xml is kept there too).
# The monitor hands each file to the converter at the fixed Windows path
# C:\hexagon\FlexReport2\flexreport2.exe. Under Mono, Shell runs that path only when the working
# folder holds an executable file of that literal name and C:/hexagon/FlexReport2/flexreport2.exe.
# Both are laid out here as a two-line launcher that runs the converter's own program
# (CONVERTER_DIR/CONVERTER_EXE) under mono with the arguments it got, from its own build folder.
set -eu
here="$(cd "$(dirname "$0")" && pwd)"
bin="$here/src/bin/Debug/net48"
conv="${CONVERTER_DIR:-$here/../003_FlexReport2/src/bin/Debug/net48}"
exe="${CONVERTER_EXE:-FlexReport2.exe}"
[ -f "$bin/FlexReport2_FileMonitor.exe" ] || dotnet build -nologo -v q "$here/src/DFQCONV.vbproj"
cd "$bin"
if [ -f "$conv/$exe" ]; then
  mkdir -p C:/hexagon/FlexReport2
  printf '#!/bin/sh\nexec mono "%s" "$@"\n' "$(cd "$conv" && pwd)/$exe" > C:/hexagon/FlexReport2/flexreport2.exe
  chmod +x C:/hexagon/FlexReport2/flexreport2.exe
  ln -sf "$PWD/C:/hexagon/FlexReport2/flexreport2.exe" 'C:\hexagon\FlexReport2\flexreport2.exe'
else
  echo "The converter is not built ($conv/$exe): files found will not be handed on." >&2
fi
# Seen from another process, a mono program is named after the runtime's binary: run it through a
# link to mono of the program's name, so that the single-instance guard of modLaunch.Main sees a
# copy that is already running.
mono="$(readlink -f "$(command -v mono)")"
ln -f "$mono" FlexReport2_FileMonitor 2>/dev/null || cp -f "$mono" FlexReport2_FileMonitor
export MONO_IOMAP=all
exec ./FlexReport2_FileMonitor FlexReport2_FileMonitor.exe "$@"

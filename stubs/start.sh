#!/usr/bin/env bash
# Starts one of the programs (or the test runner) here, with the stand-ins for the Windows host: a 1600x900 X screen
# (Xvfb), the font and sound configuration of stubs/, the native DLL stand-ins beside the exes (bin/), backslash paths
# (MONO_IOMAP=all), a Dutch culture, the shutdown stand-in (stubs/shutdown) and, on its own Xvfb, a small window manager
# (IceWM with stubs/icewm: title bars and close boxes, and a window on top once it opens, as the Windows desktop gives
# them). Usage: bash stubs/start.sh BiljartScorebord.exe [arguments]
#        or: bash stubs/start.sh --run COMMAND [arguments]   (a command of its own in the same environment)
here=$(cd "$(dirname "$0")" && pwd)
if [ "$1" = "--wm" ]; then # inside the Xvfb below: IceWM first, the program once IceWM has its window
  shift
  ICEWM_PRIVCFG="$here/icewm" icewm -t win95 & until xdotool search --classname icewm >/dev/null 2>&1; do sleep 0.1; done
  exec "$@"
fi
export LANG=${LANG_BILJART:-nl_BE.UTF-8} LC_ALL=nl_BE.UTF-8 MONO_IOMAP=all
export FONTCONFIG_FILE="$here/fonts.conf"
export ALSA_CONFIG_PATH="/usr/share/alsa/alsa.conf:$here/asound.conf"
export PATH="$here/shutdown:$PATH"
if [ "$1" = "--run" ]; then shift; else set -- mono "$here/../bin/$1" "${@:2}"; fi
if [ -n "$DISPLAY" ]; then exec "$@"; fi
exec xvfb-run -a -s "-screen 0 1600x900x24" bash "$here/start.sh" --wm "$@"

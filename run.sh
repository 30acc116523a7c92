#!/bin/sh
# Starts one program of the suite (bin/NAME.exe) on the X display $DISPLAY, or on a virtual
# display :99 (Xvfb with the openbox window manager) that it starts when none is given.
# Sound goes to an ALSA null device when the user has no ALSA setting of their own.
cd "$(dirname "$0")"
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  xdpyinfo >/dev/null 2>&1 || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 1; openbox >/dev/null 2>&1 & }
fi
[ -f "$HOME/.asoundrc" ] || printf 'pcm.!default { type null }\n' > "$HOME/.asoundrc"
name=$1; shift
exec "bin/$name.exe" "$@"

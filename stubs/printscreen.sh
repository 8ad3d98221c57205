#!/usr/bin/env bash
# Stand-in for Windows' Alt+PrintScreen, which Mono doesn't have: saves the active window (else
# the whole screen) as ScreenImage.bmp in the given folder (the program's working folder) and
# leaves text on the X clipboard. Run it before F5, F6 or F7.
set -e
dir=${1:-.}
win=$(xprop -root _NET_ACTIVE_WINDOW 2>/dev/null | sed -n 's/.*# \(0x[0-9a-f]*\).*/\1/p')
[ -n "$win" ] && [ "$win" != 0x0 ] || win=root
import -window "$win" "BMP3:$dir/ScreenImage.bmp"
printf 'ScreenImage' | xclip -selection clipboard

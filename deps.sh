#!/usr/bin/env bash
# Installs what MT2626 needs on a new Debian machine besides the .NET SDK: Mono with Windows
# Forms, libgdiplus, Xvfb, the tools of the print-screen stand-in and a Japanese font.
set -e
need=""
for p in mono-devel libmono-system-windows-forms4.0-cil libgdiplus xvfb xauth xclip imagemagick x11-utils fonts-ipafont-gothic; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
[ -z "$need" ] || { apt-get update -qq; DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null; }

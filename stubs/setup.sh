#!/bin/bash
# Installs what the program, its stand-ins and its tests need on Debian: Mono, Xvfb, MariaDB, CUPS,
# Japanese fonts, and the Shift_JIS locale (Encoding.Default = shift_jis, as on a Japanese Windows PC).
set -e
pkgs="mono-complete xvfb mariadb-server cups locales fonts-ipafont-gothic"
dpkg -s $pkgs >/dev/null 2>&1 || { apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $pkgs >/dev/null; }
locale -a | grep -qi '^ja_JP.sjis$' || localedef -f SHIFT_JIS -i ja_JP ja_JP.SJIS 2>/dev/null || true

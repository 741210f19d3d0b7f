#!/bin/bash
# Host set-up: what the program finds on Windows and this machine lacks.
# Mono with Windows Forms, Xvfb on display :99 with a window manager (Mono minimizes a window
# only through one), CUPS as the print spooler with one raw queue TestPrinter, and the machine registry key Run. Run as root; running it again is harmless.
set -e
export DEBIAN_FRONTEND=noninteractive
PKG="mono-complete xvfb x11-utils openbox cups-daemon cups-client xdotool imagemagick trayer"
if ! dpkg -s $PKG >/dev/null 2>&1; then
    apt-get update -q
    apt-get install -y -q --no-install-recommends $PKG
fi

# CUPS: file: devices allowed, cupsd started, one queue that prints into /dev/null.
if ! grep -q '^FileDevice Yes' /etc/cups/cups-files.conf; then
    echo 'FileDevice Yes' >> /etc/cups/cups-files.conf
    # A cupsd that the package started has not read it.
    pkill -x cupsd && sleep 1 || true
fi
if ! lpstat -r 2>/dev/null | grep -q 'is running'; then
    /usr/sbin/cupsd
    for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 0.2; done
fi
lpstat -p TestPrinter >/dev/null 2>&1 || lpadmin -p TestPrinter -v file:///dev/null
cupsenable TestPrinter
cupsaccept TestPrinter

# X server for Windows Forms.
if ! xdpyinfo -display :99 >/dev/null 2>&1; then
    (Xvfb :99 -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &)
    for i in $(seq 50); do xdpyinfo -display :99 >/dev/null 2>&1 && break; sleep 0.2; done
fi
pgrep -x openbox >/dev/null || (DISPLAY=:99 openbox >/dev/null 2>&1 &)

# Mono keeps HKEY_LOCAL_MACHINE in files: the Run key that every Windows has.
mkdir -p /etc/mono/registry/LocalMachine/software/microsoft/windows/currentversion/run

#!/usr/bin/env bash
# Installs what the program, its build and its tests need on Debian (run as root).
set -e
export DEBIAN_FRONTEND=noninteractive
apt-get update -qq
apt-get install -y -qq mono-devel xvfb xdotool mariadb-server mariadb-client cups printer-driver-cups-pdf \
  poppler-utils imagemagick locales >/dev/null
grep -q '^pl_PL.UTF-8' /etc/locale.gen || echo 'pl_PL.UTF-8 UTF-8' >> /etc/locale.gen
locale-gen >/dev/null

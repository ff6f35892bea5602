#!/usr/bin/env bash
# Installs the Debian packages that VREC needs to build, run and test here (skips what is installed).
set -e
pkgs="mono-devel libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil libmono-system-xml-linq4.0-cil
 xvfb xauth x11-apps x11-utils openbox xdotool imagemagick unixodbc odbc-mariadb mariadb-server cups cups-bsd printer-driver-cups-pdf poppler-utils
 python3-pyftpdlib locales"
missing=""
for p in $pkgs; do
  dpkg-query -W -f='${Status}' "$p" 2>/dev/null | grep -q "install ok installed" || missing="$missing $p"
done
if [ -n "$missing" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends $missing >/dev/null
fi
if ! locale -a 2>/dev/null | grep -qi '^sv_SE.utf8$'; then
  sed -i 's/^# *sv_SE.UTF-8 UTF-8/sv_SE.UTF-8 UTF-8/' /etc/locale.gen
  grep -q '^sv_SE.UTF-8 UTF-8' /etc/locale.gen || echo 'sv_SE.UTF-8 UTF-8' >> /etc/locale.gen
  locale-gen >/dev/null
fi

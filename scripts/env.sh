# Sourced by the start and test scripts: starts the stand-ins (stubs/start.sh), gives a display
# (Xvfb $vrec_display, :99 unless the script names another) where none is set, and the culture,
# path mapping and DSNs that VREC runs with.
bash stubs/start.sh
if [ -z "$DISPLAY" ]; then
  export DISPLAY=${vrec_display:-:99}
  if ! pgrep -f "Xvfb $DISPLAY" >/dev/null; then
    Xvfb $DISPLAY -screen 0 1280x1024x24 >/dev/null 2>&1 &
    sleep 2
  fi
fi
export LANG=sv_SE.UTF-8 MONO_IOMAP=all ODBCINI="$PWD/stubs/odbc.ini"

# Sourced by start.sh and test.sh: installs what this machine lacks, builds the user32 stand-in,
# starts CUPS with a PDF printer and, where no display is set, an Xvfb display.
here="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
packages="mono-complete xvfb xdotool x11-utils openbox gcc libx11-dev libxi-dev cups printer-driver-cups-pdf poppler-utils"
if ! dpkg -s $packages >/dev/null 2>&1; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $packages >/dev/null || exit 1
fi
stub="$here/stubs/user32"
if [ ! "$stub/libuser32.so" -nt "$stub/user32.c" ]; then
  gcc -shared -fPIC -o "$stub/libuser32.so" "$stub/user32.c" -lX11 -lXi -pthread || exit 1
fi
export LD_LIBRARY_PATH="$stub${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
lpstat -r 2>/dev/null | grep -q "is running" || cupsd
for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpadmin -d PDF
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  xdpyinfo >/dev/null 2>&1 || (Xvfb :99 -screen 0 1024x768x24 -noreset >/dev/null 2>&1 &)
  for i in $(seq 50); do xdpyinfo >/dev/null 2>&1 && break; sleep 0.2; done
fi

# Sourced by start.sh, by .ci/run and before the tests: what the program needs from stubs/ on this machine.
here=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
# The code joins paths with backslashes; the schedule is stored and parsed in en-US date form.
export MONO_IOMAP=all LANG=en_US.UTF-8
# The registry stand-in: Mono reads HKEY_LOCAL_MACHINE from this folder. Its CPU Identifier follows this machine.
case $(uname -m) in i?86) arch=x86 ;; *) arch=x64 ;; esac
export MONO_REGISTRY_PATH=$here/registry/$arch
# The schtasks stand-in comes first.
export PATH=$here:$PATH
# A display: Xvfb, unless one is set already.
if [ -z "${DISPLAY:-}" ]; then
  display=99
  while [ -e /tmp/.X11-unix/X$display ]; do display=$((display + 1)); done
  Xvfb :$display -screen 0 1024x768x24 >/dev/null 2>&1 &
  export DISPLAY=:$display
  sleep 1
fi

#!/bin/bash
# Stand-in for the gym program that starts this module: points www.google.es at this machine
# for the module's internet check, starts the mail stand-in (Debian's aiosmtpd, keeping each
# message in the Maildir correo/ beside the .exe) and Xvfb where there is no display, then runs
# the built module with the mode given as the first argument.
cd "$(dirname "$0")/../src/bin/Debug/net48" || exit 1
grep -q ' www.google.es$' /etc/hosts || echo '127.0.0.1 www.google.es' >> /etc/hosts
if ! (exec 3<>/dev/tcp/127.0.0.1/2525) 2>/dev/null; then
    /usr/bin/aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox correo &
    sleep 1
fi
if [ -z "$DISPLAY" ]; then
    Xvfb :99 &
    export DISPLAY=:99
    sleep 1
fi
MONO_IOMAP=all exec mono WindowsApplication1.exe MIRELOR "$1" 1.0

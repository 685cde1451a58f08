#!/usr/bin/env bash
# Installs what is missing (Debian's packages), starts the SMTP server that My.Settings.SMTP points
# at (Debian's python3-aiosmtpd, on this machine's port 587, keeping each message in mail/), then
#   bash run.sh test    builds and runs the tests
#   bash run.sh start   builds and starts the program
# Run as root: the packages and the port need it. Where there is no display, Xvfb gives one.
set -eu
cd "$(dirname "$0")"

packages="mono-complete xvfb xauth python3-aiosmtpd"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $packages
fi

export SMTP_MAILDIR="$PWD/mail"
mkdir -p "$SMTP_MAILDIR/tmp" "$SMTP_MAILDIR/new" "$SMTP_MAILDIR/cur"
pkill -f "aiosmtpd -n -l 127.0.0.1:587" || true
/usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:587 -c aiosmtpd.handlers.Mailbox "$SMTP_MAILDIR" &
smtp=$!
trap 'kill $smtp' EXIT

display() {
    if [ -n "${DISPLAY:-}" ]; then "$@"; else xvfb-run -a "$@"; fi
}

case "${1:-}" in
    test) display dotnet test tests ;;
    start) dotnet build src && display mono src/bin/Debug/net48/ServiceFollowUpLite.exe ;;
    *) echo "usage: bash run.sh test|start" >&2; exit 2 ;;
esac

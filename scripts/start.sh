#!/usr/bin/env bash
# Installs what is missing, builds the program and starts it under Xvfb (a display of its own
# unless DISPLAY is set), with the SMTP server on 127.0.0.1:25 writing each message to
# $MAIL_DIR/new, and the update server's stand-in on 127.0.0.1:8765 (stubs/update-server.py)
# reached through http_proxy (given to Mono alone). UPDATE_VERSION (default 59, this version)
# and UPDATE_NOTES set what the stand-in offers; UPDATE_INSTALLER, the file it serves as the
# installer.
set -e
cd "$(dirname "$0")/.."
bash scripts/setup.sh
export LANG=en_US.UTF-8 MONO_IOMAP=all
MAIL_DIR=${MAIL_DIR:-/tmp/daldania-mail}
mkdir -p "$MAIL_DIR"/{tmp,new,cur}
dotnet build src/Daldania.vbproj -nologo -v q
pids=()
trap 'kill "${pids[@]}" 2>/dev/null' EXIT
if ! (exec 3<>/dev/tcp/127.0.0.1/25) 2>/dev/null; then
    /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox "$MAIL_DIR" & pids+=($!)
fi
printf '{\\rtf1\\ansi No release notes.\\par}' > /tmp/daldania-notes.rtf
printf 'installer stand-in' > /tmp/daldania-installer.bin
python3 stubs/update-server.py 8765 "${UPDATE_VERSION:-59}" "${UPDATE_NOTES:-/tmp/daldania-notes.rtf}" \
    "${UPDATE_INSTALLER:-/tmp/daldania-installer.bin}" & pids+=($!)
if [ -n "$DISPLAY" ]; then
    http_proxy=http://127.0.0.1:8765 mono src/bin/Debug/net48/Daldania.exe "$@"
else
    http_proxy=http://127.0.0.1:8765 xvfb-run -a -s "-screen 0 1024x768x24" mono src/bin/Debug/net48/Daldania.exe "$@"
fi

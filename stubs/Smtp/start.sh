#!/usr/bin/env bash
# Stand-in for the sale order mail server (see smtp.py): makes a certificate for smtp.gmail.com
# once, trusts it in the Mono certificate store of $HOME (cert-sync --user), points smtp.gmail.com
# at this machine in /etc/hosts when no line names it, and starts smtp.py on 127.0.0.1:587 in the
# background unless it runs already (one for the machine, like the SQL Server stand-in; stop.sh
# stops it). Run folder: $SMTP_RUN (default /tmp/syrono-smtp): cert.pem, key.pem, smtp.pid,
# smtp.log and the messages received, one file each, in mail/new.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
run=${SMTP_RUN:-/tmp/syrono-smtp}
mkdir -p "$run"
if [ ! -f "$run/cert.pem" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=smtp.gmail.com \
        -addext subjectAltName=DNS:smtp.gmail.com -keyout "$run/key.pem" -out "$run/cert.pem" 2>/dev/null
fi
cert-sync --quiet --user "$run/cert.pem"
grep -q '[[:space:]]smtp\.gmail\.com\b' /etc/hosts || echo "127.0.0.1 smtp.gmail.com" >> /etc/hosts
[ -f "$run/smtp.pid" ] && kill -0 "$(cat "$run/smtp.pid")" 2>/dev/null && exit 0
nohup /usr/bin/python3 "$here/smtp.py" "$run/mail" "$run/cert.pem" "$run/key.pem" >"$run/smtp.log" 2>&1 </dev/null &
echo $! > "$run/smtp.pid"
for _ in $(seq 40); do
    (exec 3<>/dev/tcp/127.0.0.1/587) 2>/dev/null && exit 0
    sleep 0.25
done
echo "the mail stand-in did not start; see $run/smtp.log" >&2
exit 1

#!/usr/bin/env bash
# Stops the mail stand-in that start.sh started ($SMTP_RUN/smtp.pid).
pidfile=${SMTP_RUN:-/tmp/syrono-smtp}/smtp.pid
[ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null
rm -f "$pidfile"

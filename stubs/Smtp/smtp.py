#!/usr/bin/python3
# Stand-in for the mail server that the sale order page (SaleOrder SaleOrder.ProductsAndMail.aspx.vb sendMail) sends
# its confirm/approve mail through: smtp.gmail.com, port 587, STARTTLS, login. An SMTP server on
# this machine (Debian's python3-aiosmtpd) that offers STARTTLS on the given certificate, takes a
# login (user name and password not empty) only after STARTTLS and keeps each message it receives
# as one file in MAILDIR/new.
# Usage: smtp.py MAILDIR CERT KEY [HOST] [PORT]   (started by start.sh)
import signal, ssl, sys
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult


def authenticate(server, session, envelope, mechanism, data):
    return AuthResult(success=bool(getattr(data, "login", None)) and bool(getattr(data, "password", None)))


maildir, cert, key = sys.argv[1:4]
host = sys.argv[4] if len(sys.argv) > 4 else "127.0.0.1"
port = int(sys.argv[5]) if len(sys.argv) > 5 else 587
tls = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
tls.load_cert_chain(cert, key)
# Mono's SmtpClient offers TLS 1.0 only (SslProtocols.Default), whose handshake OpenSSL signs only
# at security level 0.
tls.minimum_version = ssl.TLSVersion.TLSv1
tls.set_ciphers("DEFAULT:@SECLEVEL=0")
server = Controller(Mailbox(maildir), hostname=host, port=port, tls_context=tls, require_starttls=True,
                    auth_required=True, authenticator=authenticate)
server.start()
signal.signal(signal.SIGTERM, lambda *_: (server.stop(), sys.exit(0)))
signal.pause()

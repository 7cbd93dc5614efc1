#!/usr/bin/python3
"""Stand-in for the outside SMTP server (smtp.gmail.com and the like) that CDMS's mail forms send
to (frm_new.BlockAndCancelDays.vb, frm_new.PeriodicalInvestigationAndReopen.vb, frm_email.vb):
no such server can be had on this machine.

An SMTP server on 127.0.0.1 built on Debian's python3-aiosmtpd. It offers STARTTLS (the forms
send with EnableSsl, which is STARTTLS) with a self-signed certificate for localhost made by
openssl in the store folder on first use (cert.pem, key.pem), and takes any user and password
(AUTH LOGIN/PLAIN, after STARTTLS only). Each message it receives is kept as a file NNNN.eml in
the store folder: the envelope as X-Envelope-From / X-Envelope-To header lines, then the message
as sent.

    /usr/bin/python3 stubs/mail/smtpd.py STORE [PORT]      (PORT defaults to 8587)

It prints "ready PORT CERTFILE" on one line when it listens, and runs until it is killed.
A try trusts the certificate through Mono's store, cert-sync --user STORE/cert.pem, and sends to
host localhost (Mono's check refuses the certificate for host 127.0.0.1).
"""
import asyncio, logging, os, ssl, subprocess, sys, threading, time, warnings
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult


class Keep:
    def __init__(self, store):
        self.store = store
        self.lock = threading.Lock()

    async def handle_DATA(self, server, session, envelope):
        with self.lock:
            n = len([f for f in os.listdir(self.store) if f.endswith(".eml")]) + 1
            path = os.path.join(self.store, "%04d.eml" % n)
            head = "X-Envelope-From: %s\r\nX-Envelope-To: %s\r\n" % (
                envelope.mail_from, ", ".join(envelope.rcpt_tos))
            with open(path + ".part", "wb") as f:
                f.write(head.encode() + envelope.original_content)
            os.rename(path + ".part", path)
        return "250 Message accepted for delivery"


def any_login(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=True)


def main():
    warnings.simplefilter("ignore")
    logging.getLogger("mail.log").setLevel(logging.ERROR)
    store = os.path.abspath(sys.argv[1])
    port = int(sys.argv[2]) if len(sys.argv) > 2 else 8587
    os.makedirs(store, exist_ok=True)
    cert, key = os.path.join(store, "cert.pem"), os.path.join(store, "key.pem")
    if not os.path.exists(cert):
        # A subject of its own: cert-sync names Mono's trusted files by the subject's hash, and a new
        # certificate with the old one's subject is written and then removed as the old one.
        subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "3650",
                        "-subj", "/CN=localhost/serialNumber=%d" % time.time_ns(),
                        "-addext", "subjectAltName=IP:127.0.0.1,DNS:localhost",
                        "-keyout", key, "-out", cert], check=True, capture_output=True)
    context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
    context.load_cert_chain(cert, key)
    # Mono's SmtpClient asks for the system default protocol, which it reads as TLS 1.0 with
    # MD5/SHA-1 signatures: OpenSSL 3 refuses those unless the security level is lowered.
    context.minimum_version = ssl.TLSVersion.TLSv1
    context.set_ciphers("DEFAULT:@SECLEVEL=0")
    controller = Controller(Keep(store), hostname="127.0.0.1", port=port, tls_context=context,
                            require_starttls=False, authenticator=any_login, auth_require_tls=True)
    controller.start()
    print("ready %d %s" % (port, cert), flush=True)
    try:
        threading.Event().wait()
    finally:
        controller.stop()


if __name__ == "__main__":
    main()

#!/usr/bin/python3
# SMTP sink on localhost for the program's mails (error reports, notices, logs), from Debian's python3-aiosmtpd.
# Every mail received is kept as a file in $OBRATOR_DATA/mail (<time>-<n>.eml, the message as received, with
# X-Envelope-From / X-Envelope-To lines first). Any user name and password are taken when the client logs in.
# Usage: smtp-sink.py <port>   (scripts/servers.sh smtp starts it)
import os, sys, time, itertools, asyncio
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

MAIL = os.path.join(os.environ.get("OBRATOR_DATA") or os.path.expanduser("~/.obrator"), "mail")
counter = itertools.count(1)


class KeepEachMail:
    async def handle_DATA(self, server, session, envelope):
        name = "%s-%d.eml" % (time.strftime("%Y%m%d-%H%M%S"), next(counter))
        with open(os.path.join(MAIL, name), "wb") as f:
            f.write(("X-Envelope-From: %s\r\n" % envelope.mail_from).encode())
            f.write(("X-Envelope-To: %s\r\n" % ", ".join(envelope.rcpt_tos)).encode())
            f.write(envelope.original_content or envelope.content)
        return "250 Message accepted for delivery"


def any_login(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=True)


def main():
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 2525
    os.makedirs(MAIL, exist_ok=True)
    controller = Controller(KeepEachMail(), hostname="127.0.0.1", port=port,
                            authenticator=any_login, auth_require_tls=False)
    controller.start()
    try:
        while True:
            time.sleep(3600)
    finally:
        controller.stop()


if __name__ == "__main__":
    main()

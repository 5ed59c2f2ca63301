# SMTP server on 127.0.0.1 for the mail tests: AUTH (LOGIN/PLAIN) without TLS for one user, and every message
# accepted is written to FOLDER as N.eml (the data) and N.rcpt (envelope sender, then the recipients).
# Usage: /usr/bin/python3 smtp_server.py PORT FOLDER USER PASSWORD   (runs until its standard input closes)
import os, sys, warnings
warnings.simplefilter("ignore")
import logging
logging.disable(logging.CRITICAL)
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

port, folder, user, password = int(sys.argv[1]), sys.argv[2], sys.argv[3].encode(), sys.argv[4].encode()


def authenticator(server, session, envelope, mechanism, auth_data):
    ok = auth_data.login == user and auth_data.password == password
    return AuthResult(success=ok, handled=False)


class Saver:
    count = 0

    async def handle_DATA(self, server, session, envelope):
        Saver.count += 1
        base = os.path.join(folder, str(Saver.count))
        with open(base + ".rcpt", "w") as f:
            f.write("\n".join([envelope.mail_from] + envelope.rcpt_tos))
        with open(base + ".eml", "wb") as f:
            f.write(envelope.original_content)
        return "250 Message accepted"


controller = Controller(Saver(), hostname="127.0.0.1", port=port, authenticator=authenticator,
                        auth_required=True, auth_require_tls=False)
controller.start()
print("ready", flush=True)
sys.stdin.read()
controller.stop()

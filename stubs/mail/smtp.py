#!/usr/bin/python3
# Stand-in for the mail server that MNetFunction.SendMail sends through (SMTP, smtp.mail.example
# port 25, no SSL, login tenderman@mail.example). Uses Debian's python3-aiosmtpd. It accepts any
# login and any recipients, and keeps each message in $TENDERMAN_MAIL_DIR (default
# /tmp/tenderman-mail) under the next number N (0001, 0002, ...):
#   N.eml  the message as received, after added headers X-Peer, X-MailFrom, X-RcptTo (envelope)
#          and X-AuthLogin (the login given, empty without AUTH)
#   N.txt  readable: From, To (envelope recipients), Login, Subject, Attachment lines, blank line, body
#   N/     the attachments, decoded, under their file names
# Usage: smtp.py [port] (default 25, on 127.0.0.1).
import email, email.policy, os, re, sys, threading, warnings
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

warnings.simplefilter("ignore", DeprecationWarning)  # aiosmtpd's own Session.login_data notice
BOX = os.environ.get("TENDERMAN_MAIL_DIR") or "/tmp/tenderman-mail"


def accept_any(server, session, envelope, mechanism, auth_data):
    login = getattr(auth_data, "login", b"") or b""
    return AuthResult(success=True, auth_data=login.decode("utf-8", "replace"))


class Keep:
    async def handle_DATA(self, server, session, envelope):
        os.makedirs(BOX, exist_ok=True)
        n = 1 + max([int(f[:-4]) for f in os.listdir(BOX) if re.fullmatch(r"\d+\.eml", f)] or [0])
        base = os.path.join(BOX, "%04d" % n)
        head = "X-Peer: %s\r\nX-MailFrom: %s\r\nX-RcptTo: %s\r\nX-AuthLogin: %s\r\n" % (
            session.peer[0], envelope.mail_from, ", ".join(envelope.rcpt_tos), session.auth_data or "")
        raw = head.encode("utf-8") + envelope.original_content
        with open(base + ".eml", "wb") as f:
            f.write(raw)
        msg = email.message_from_bytes(raw, policy=email.policy.default)
        lines = ["From: %s" % envelope.mail_from, "To: %s" % ", ".join(envelope.rcpt_tos),
                 "Login: %s" % (session.auth_data or ""), "Subject: %s" % (msg["Subject"] or "")]
        for part in msg.iter_attachments():
            name = os.path.basename(part.get_filename() or "attachment.bin")
            data = part.get_content()
            data = data.encode("utf-8") if isinstance(data, str) else data
            os.makedirs(base, exist_ok=True)
            with open(os.path.join(base, name), "wb") as f:
                f.write(data)
            lines.append("Attachment: %s (%d bytes)" % (name, len(data)))
        body = msg.get_body(preferencelist=("plain", "html"))
        text = body.get_content() if body is not None else ""
        with open(base + ".txt", "w", encoding="utf-8") as f:
            f.write("\n".join(lines) + "\n\n" + text)
        return "250 OK"


if __name__ == "__main__":
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 25
    Controller(Keep(), hostname="127.0.0.1", port=port, authenticator=accept_any,
               auth_require_tls=False).start()
    threading.Event().wait()

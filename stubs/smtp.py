#!/usr/bin/env python3
"""Stand-in for the SMTP servers the code mails through (Email.vb in 003, used by the scheduler too;
port 25 from Properties.Apply.vb; any host, mail.contoso.example included, that /etc/hosts points here).
Accepts every message, with or without AUTH (PLAIN or LOGIN, any credentials), and keeps each one as
a file: STUB_MAIL, default stubs/smtp/mail/, one <time>-<n>.eml a message, headed by the envelope
(X-Envelope-From / X-Envelope-To / X-Helo) and then the message as sent.
"""
import itertools, os, socketserver, sys, time

MAIL = os.environ.get("STUB_MAIL", os.path.join(os.path.dirname(os.path.abspath(__file__)), "smtp", "mail"))
COUNT = itertools.count(1)


class Handler(socketserver.StreamRequestHandler):
    def say(self, line):
        self.wfile.write((line + "\r\n").encode())

    def line(self):
        data = self.rfile.readline()
        if not data:
            raise EOFError
        return data.decode("utf-8", "replace").rstrip("\r\n")

    def handle(self):
        helo, sender, rcpts = "", "", []
        self.say("220 smtp stand-in ready")
        try:
            while True:
                cmd = self.line()
                verb = cmd[:4].upper()
                if verb in ("HELO", "EHLO"):
                    helo = cmd[5:]
                    if verb == "EHLO":
                        self.say("250-stand-in")
                        self.say("250 AUTH PLAIN LOGIN")
                    else:
                        self.say("250 stand-in")
                elif verb == "AUTH":
                    args = cmd.split()
                    if args[1].upper() == "LOGIN":
                        for prompt in ("334 VXNlcm5hbWU6", "334 UGFzc3dvcmQ6")[len(args) - 2:]:
                            self.say(prompt)
                            self.line()
                    elif len(args) == 2:
                        self.say("334 ")
                        self.line()
                    self.say("235 accepted")
                elif verb == "MAIL":
                    sender, rcpts = cmd.split(":", 1)[1].strip(), []
                    self.say("250 OK")
                elif verb == "RCPT":
                    rcpts.append(cmd.split(":", 1)[1].strip())
                    self.say("250 OK")
                elif verb == "DATA":
                    self.say("354 end with <CRLF>.<CRLF>")
                    body = []
                    while True:
                        l = self.line()
                        if l == ".":
                            break
                        body.append(l[1:] if l.startswith("..") else l)
                    os.makedirs(MAIL, exist_ok=True)
                    name = os.path.join(MAIL, "%s-%d-%d.eml" % (time.strftime("%Y%m%d-%H%M%S"), os.getpid(), next(COUNT)))
                    with open(name, "w", encoding="utf-8") as f:
                        f.write("X-Envelope-From: %s\nX-Envelope-To: %s\nX-Helo: %s\n" % (sender, ", ".join(rcpts), helo))
                        f.write("\n".join(body) + "\n")
                    self.say("250 OK kept as " + os.path.basename(name))
                elif verb == "QUIT":
                    self.say("221 bye")
                    return
                elif verb in ("RSET", "NOOP"):
                    sender, rcpts = ("", []) if verb == "RSET" else (sender, rcpts)
                    self.say("250 OK")
                else:
                    self.say("502 not implemented")
        except (EOFError, OSError):  # the client hung up
            pass


class Server(socketserver.ThreadingTCPServer):
    allow_reuse_address = True
    daemon_threads = True


if __name__ == "__main__":
    Server(("", int(sys.argv[1]) if len(sys.argv) > 1 else 25), Handler).serve_forever()

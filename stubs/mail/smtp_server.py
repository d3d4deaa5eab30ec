#!/usr/bin/env python3
"""Stand-in for the mail server smtp.lolipop.jp (SMTP over implicit TLS on port 465).

mod30SENDMAIL sends with MailKit: SmtpClient.Connect(host, 465, SecureSocketOptions.SslOnConnect),
Authenticate, Send. This server answers that conversation: TLS from the first byte, EHLO with
AUTH PLAIN LOGIN, any login accepted, MAIL FROM / RCPT TO / DATA / RSET / NOOP / QUIT. Every
message received is stored as one .eml file (Return-Path and X-Envelope-To headers added on top)
in the inbox folder. Nothing is relayed anywhere.

Usage:
    python3 smtp_server.py [--cert FILE] [--key FILE] [--host 127.0.0.1] [--port 465] [--inbox DIR]
Environment (used when the option is not given): ZALVITIA_MAIL_CERT, ZALVITIA_MAIL_KEY,
ZALVITIA_MAIL_HOST, ZALVITIA_MAIL_PORT, ZALVITIA_MAIL_INBOX (default: inbox/ beside this file).
The certificate file may hold the whole chain (server certificate first).

Python 3 standard library only. Each connection runs in its own thread; a client that drops, or
a failed TLS handshake, never stops the server.
"""

import argparse
import base64
import binascii
import datetime
import itertools
import os
import socket
import ssl
import sys
import threading

HOSTNAME = "smtp.lolipop.jp"
MAX_LINE = 1 << 20          # generous; RFC 5321 lines are <= 1000 octets
MAX_MESSAGE = 64 << 20
TIMEOUT = 120               # seconds of silence before a connection is dropped

_seq = itertools.count(1)
_log_lock = threading.Lock()


def log(msg):
    with _log_lock:
        stamp = datetime.datetime.now().strftime("%Y-%m-%d %H:%M:%S")
        sys.stderr.write("[mail %s] %s\n" % (stamp, msg))
        sys.stderr.flush()


class Session:
    def __init__(self, conn, peer, inbox):
        self.conn = conn
        self.peer = "%s:%s" % peer[:2]
        self.inbox = inbox
        self.rfile = conn.makefile("rb")
        self.user = None
        self.reset()

    def reset(self):
        self.mail_from = None
        self.rcpts = []

    def send(self, line):
        self.conn.sendall(line.encode("utf-8") + b"\r\n")

    def readline(self):
        line = self.rfile.readline(MAX_LINE)
        if not line:
            raise ConnectionError("client closed the connection")
        return line.rstrip(b"\r\n")

    @staticmethod
    def addr(arg):
        """'FROM:<a@b> SIZE=10' -> 'a@b'"""
        _, _, rest = arg.partition(":")
        rest = rest.strip()
        if rest.startswith("<"):
            end = rest.find(">")
            return rest[1:end] if end >= 0 else rest[1:]
        return rest.split(" ")[0]

    def run(self):
        self.send("220 %s ESMTP stand-in ready" % HOSTNAME)
        while True:
            raw = self.readline()
            text = raw.decode("utf-8", "replace")
            verb, _, arg = text.partition(" ")
            verb = verb.upper()
            if verb != "AUTH":
                log("%s C: %s" % (self.peer, text[:200]))
            if verb == "EHLO":
                self.reset()
                self.send("250-%s Hello %s" % (HOSTNAME, arg.strip() or "client"))
                self.send("250-SIZE %d" % MAX_MESSAGE)
                self.send("250-8BITMIME")
                self.send("250-AUTH PLAIN LOGIN")
                self.send("250 HELP")
            elif verb == "HELO":
                self.reset()
                self.send("250 %s" % HOSTNAME)
            elif verb == "AUTH":
                self.auth(arg.strip())
            elif verb == "MAIL":
                if not arg.upper().startswith("FROM:"):
                    self.send("501 5.5.4 Syntax: MAIL FROM:<address>")
                    continue
                self.reset()
                self.mail_from = self.addr(arg)
                self.send("250 2.1.0 Sender OK")
            elif verb == "RCPT":
                if self.mail_from is None:
                    self.send("503 5.5.1 Need MAIL command")
                elif not arg.upper().startswith("TO:"):
                    self.send("501 5.5.4 Syntax: RCPT TO:<address>")
                else:
                    self.rcpts.append(self.addr(arg))
                    self.send("250 2.1.5 Recipient OK")
            elif verb == "DATA":
                if not self.rcpts:
                    self.send("503 5.5.1 Need RCPT command")
                    continue
                self.send("354 End data with <CR><LF>.<CR><LF>")
                body = self.read_data()
                if body is None:
                    self.send("552 5.3.4 Message too big")
                else:
                    name = self.store(body)
                    self.send("250 2.0.0 OK queued as %s" % name)
                self.reset()
            elif verb == "RSET":
                self.reset()
                self.send("250 2.0.0 OK")
            elif verb == "NOOP":
                self.send("250 2.0.0 OK")
            elif verb == "VRFY":
                self.send("252 2.1.5 Cannot VRFY user")
            elif verb == "QUIT":
                self.send("221 2.0.0 Bye")
                return
            else:
                self.send("502 5.5.2 Command not implemented")

    def auth(self, arg):
        mech, _, initial = arg.partition(" ")
        mech = mech.upper()
        try:
            if mech == "PLAIN":
                resp = initial.strip()
                if not resp or resp == "=":
                    self.send("334 ")
                    resp = self.readline().decode("ascii", "replace").strip()
                if resp == "*":
                    self.send("501 5.7.0 Authentication cancelled")
                    return
                parts = base64.b64decode(resp).split(b"\0")
                user = parts[1] if len(parts) >= 3 else parts[0]
            elif mech == "LOGIN":
                if initial.strip():
                    user = base64.b64decode(initial.strip())
                else:
                    self.send("334 VXNlcm5hbWU6")       # "Username:"
                    resp = self.readline().decode("ascii", "replace").strip()
                    if resp == "*":
                        self.send("501 5.7.0 Authentication cancelled")
                        return
                    user = base64.b64decode(resp)
                self.send("334 UGFzc3dvcmQ6")           # "Password:"
                resp = self.readline().decode("ascii", "replace").strip()
                if resp == "*":
                    self.send("501 5.7.0 Authentication cancelled")
                    return
            else:
                log("%s C: AUTH %s (unsupported)" % (self.peer, mech))
                self.send("504 5.5.4 Unrecognized authentication type")
                return
        except (binascii.Error, ValueError):
            self.send("501 5.5.2 Cannot decode response")
            return
        self.user = user.decode("utf-8", "replace")
        log("%s C: AUTH %s as %r (accepted)" % (self.peer, mech, self.user))
        self.send("235 2.7.0 Authentication successful")

    def read_data(self):
        lines = []
        size = 0
        too_big = False
        while True:
            line = self.rfile.readline(MAX_LINE)
            if not line:
                raise ConnectionError("client closed the connection during DATA")
            if line in (b".\r\n", b".\n"):
                break
            if line.startswith(b"."):
                line = line[1:]             # dot-unstuffing
            size += len(line)
            if size > MAX_MESSAGE:
                too_big = True
            elif not too_big:
                lines.append(line)
        return None if too_big else b"".join(lines)

    def store(self, body):
        os.makedirs(self.inbox, exist_ok=True)
        stamp = datetime.datetime.now().strftime("%Y%m%d-%H%M%S-%f")
        name = "%s-%d-%d.eml" % (stamp, os.getpid(), next(_seq))
        head = "Return-Path: <%s>\r\nX-Envelope-To: %s\r\n" % (self.mail_from, ", ".join(self.rcpts))
        tmp = os.path.join(self.inbox, "." + name + ".tmp")
        with open(tmp, "wb") as f:
            f.write(head.encode("utf-8"))
            f.write(body)
        os.replace(tmp, os.path.join(self.inbox, name))   # readers never see a half-written file
        log("%s stored %s (%d bytes, from <%s> to %s)" % (
            self.peer, name, len(body), self.mail_from, ", ".join(self.rcpts)))
        return name


def handle(ctx, sock, peer, inbox):
    conn = None
    try:
        sock.settimeout(TIMEOUT)
        conn = ctx.wrap_socket(sock, server_side=True)
        Session(conn, peer, inbox).run()
    except (ssl.SSLError, ConnectionError, socket.timeout, OSError) as e:
        log("%s:%s connection ended: %s" % (peer[0], peer[1], e))
    except Exception as e:    # never let one client stop the server
        log("%s:%s error: %r" % (peer[0], peer[1], e))
    finally:
        try:
            (conn or sock).close()
        except OSError:
            pass


def main():
    here = os.path.dirname(os.path.abspath(__file__))
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument("--cert", default=os.environ.get("ZALVITIA_MAIL_CERT"))
    p.add_argument("--key", default=os.environ.get("ZALVITIA_MAIL_KEY"))
    p.add_argument("--host", default=os.environ.get("ZALVITIA_MAIL_HOST", "127.0.0.1"))
    p.add_argument("--port", type=int, default=int(os.environ.get("ZALVITIA_MAIL_PORT", "465")))
    p.add_argument("--inbox", default=os.environ.get("ZALVITIA_MAIL_INBOX", os.path.join(here, "inbox")))
    a = p.parse_args()
    if not a.cert or not a.key:
        p.error("a certificate and key are needed (--cert/--key or ZALVITIA_MAIL_CERT/ZALVITIA_MAIL_KEY)")

    ctx = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
    ctx.load_cert_chain(a.cert, a.key)
    os.makedirs(a.inbox, exist_ok=True)

    srv = socket.socket(socket.AF_INET, socket.SOCK_STREAM)
    srv.setsockopt(socket.SOL_SOCKET, socket.SO_REUSEADDR, 1)
    srv.bind((a.host, a.port))
    srv.listen(16)
    log("listening on %s:%d (implicit TLS), storing messages in %s" % (a.host, a.port, os.path.abspath(a.inbox)))
    while True:
        try:
            sock, peer = srv.accept()
        except InterruptedError:
            continue
        except OSError as e:
            log("accept failed: %s" % e)
            continue
        threading.Thread(target=handle, args=(ctx, sock, peer, a.inbox), daemon=True).start()


if __name__ == "__main__":
    try:
        main()
    except KeyboardInterrupt:
        pass

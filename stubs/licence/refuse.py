#!/usr/bin/python3
"""Stand-in for the licence server: the SQL Server database zir_licence on this machine
("Data Source=."), which registration (interops frm_SetupInstall, Global_SQL and btn_next_Click)
and Uninstall (frm_uninstall) open, and which can't be had here. It refuses every login, so
registration and uninstall always refuse ("Server Not Found"). It never accepts a login and holds
no licence.

Without it nothing listens on 127.0.0.1:1433 and SqlClient retries the connection until its
Connect Timeout (300000 s for registration). Once the connection is made, an error is not retried:
the client gives up at once.

A TDS listener on 127.0.0.1 (MS-TDS). For each connection it reads PRELOGIN (packet type 0x12)
and answers with a PRELOGIN response (0x04: VERSION, ENCRYPTION = ENCRYPT_NOT_SUP, INSTOPT, MARS),
then reads LOGIN7 (0x10), or whatever the client sends in its place, and answers with an ERROR
token (18456, state 1, class 14, "Login failed for user.") and a DONE token with the error bit,
then closes. It never sends LOGINACK. Under Mono, "Integrated Security=True" makes the client
build a Kerberos (GSSAPI) token before it sends LOGIN7; with no Kerberos ticket it fails there
itself (SqlException number 0, "Cannot authenticate using Kerberos"), just after the PRELOGIN
answer, which is as quick a refusal.

    /usr/bin/python3 stubs/licence/refuse.py [PORT]      (PORT defaults to 1433)

It prints "ready PORT" on one line when it listens, and runs until it is killed.
"""
import socket
import socketserver
import struct
import sys

PRELOGIN, LOGIN7, REPLY = 0x12, 0x10, 0x04
EOM = 0x01


def read_exact(sock, n):
    data = b""
    while len(data) < n:
        chunk = sock.recv(n - len(data))
        if not chunk:
            raise EOFError
        data += chunk
    return data


def read_message(sock):
    """One TDS message (packets up to the one with the end-of-message bit): (type, payload)."""
    payload, kind = b"", None
    while True:
        kind_, status, length = struct.unpack(">BBH", read_exact(sock, 8)[:4])
        kind = kind if kind is not None else kind_
        payload += read_exact(sock, length - 8)
        if status & EOM:
            return kind, payload


def send_message(sock, payload):
    header = struct.pack(">BBHHBB", REPLY, EOM, 8 + len(payload), 0, 1, 0)
    sock.sendall(header + payload)


def prelogin_response():
    # Options: (token, data); the option table ends with 0xFF, the data follows it.
    options = [
        (0x00, bytes([15, 0]) + struct.pack(">HH", 2000, 0)),  # VERSION 15.0.2000.0
        (0x01, b"\x02"),                                        # ENCRYPTION: ENCRYPT_NOT_SUP
        (0x02, b"\x00"),                                        # INSTOPT: instance name matches
        (0x04, b"\x00"),                                        # MARS: off
    ]
    offset = len(options) * 5 + 1
    table, data = b"", b""
    for token, value in options:
        table += struct.pack(">BHH", token, offset + len(data), len(value))
        data += value
    return table + b"\xff" + data


def b_varchar(text):
    raw = text.encode("utf-16-le")
    return struct.pack("<B", len(raw) // 2) + raw


def refusal():
    message = "Login failed for user.".encode("utf-16-le")
    body = (struct.pack("<iBB", 18456, 1, 14)
            + struct.pack("<H", len(message) // 2) + message
            + b_varchar(socket.gethostname()) + b_varchar("")
            + struct.pack("<i", 1))
    error = b"\xaa" + struct.pack("<H", len(body)) + body
    done = b"\xfd" + struct.pack("<HHQ", 0x0002, 0, 0)  # DONE_ERROR, no command, no rows
    return error + done


class Refuse(socketserver.BaseRequestHandler):
    def handle(self):
        sock = self.request
        sock.settimeout(30)
        try:
            while True:
                kind, _ = read_message(sock)
                if kind == PRELOGIN:
                    send_message(sock, prelogin_response())
                else:
                    # LOGIN7 (0x10), or any other packet in its place: refused alike.
                    send_message(sock, refusal())
                    return
        except (EOFError, OSError):
            pass


class Server(socketserver.ThreadingTCPServer):
    allow_reuse_address = True
    daemon_threads = True


def main():
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 1433
    with Server(("127.0.0.1", port), Refuse) as server:
        print("ready %d" % port, flush=True)
        server.serve_forever()


if __name__ == "__main__":
    main()

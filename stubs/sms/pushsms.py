#!/usr/bin/python3
"""Stand-in for the SMS gateway that CDMS's reminders call (http://cp.indiasms.com/pushsms.php,
frm_new.DoctorBoardAndBirthdaySms.vb and frm_new.SmsAlerts.vb): the gateway can't be had on this
machine.

A plain HTTP server on 127.0.0.1 that a run reaches as its HTTP proxy (CDMS.exe.config
system.net/defaultProxy, or WebRequest.DefaultWebProxy in a test), so the fixed URL in the code
is left as it is. It answers every pushsms.php request, whatever the host in the URL, with
"Sent." and appends one line per request to STORE/sms.txt: the "to" number(s), a tab, the
message, a tab, the whole query string as received. Any other path gets 404.

    /usr/bin/python3 stubs/sms/pushsms.py STORE [PORT]      (PORT defaults to 8580)

It prints "ready PORT" on one line when it listens, and runs until it is killed.
"""
import os, sys, threading
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit, parse_qs

lock = threading.Lock()


class Gateway(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"

    def do_GET(self):
        url = urlsplit(self.path)
        if not url.path.endswith("/pushsms.php"):
            body = b"Not Found"
            self.send_response(404)
        else:
            q = parse_qs(url.query, keep_blank_values=True)
            line = "%s\t%s\t%s\n" % (",".join(q.get("to", [""])), " ".join(q.get("message", [""])), url.query)
            with lock, open(os.path.join(self.server.store, "sms.txt"), "a", encoding="utf-8") as f:
                f.write(line)
            body = b"Sent."
            self.send_response(200)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, *args):
        pass


def main():
    store = os.path.abspath(sys.argv[1])
    port = int(sys.argv[2]) if len(sys.argv) > 2 else 8580
    os.makedirs(store, exist_ok=True)
    server = ThreadingHTTPServer(("127.0.0.1", port), Gateway)
    server.store = store
    print("ready %d" % port, flush=True)
    server.serve_forever()


if __name__ == "__main__":
    main()

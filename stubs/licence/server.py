#!/usr/bin/env python3
# STAND-IN, NOT THE REAL LICENCE SERVER.
#
# A small HTTPS stand-in for dradaRia's licence server (www.lisans-sunucu.example), which cannot
# be reached from this workplace. It lets the start check (Form1_Load -> lisansAl2) and the
# "Lisans Bilgisi" menu (kalanLisans -> disIPVer) run against something real, and it ALWAYS
# REFUSES: it never answers "Okkk", accepts no key of any kind and reports no remaining licence.
# It does not pass the licence check and must not be changed to; a program started against it
# shows "Lisans Hatası!" and ends, exactly as with a real refusal.
#
# Paths (POST only; every other path or method gets 404):
#   /erp/LisansKontrol.php        -> "Lisans bulunamadı: <mac>"   (a refusal)
#   /erp/KalanLisansSuresiVer.php -> "Lisans yok: kalan süre 0 gün"
#   /erp/DisIPVer.php             -> the caller's address (client_address)
#
# Python 3 standard library only (http.server + ssl). Listens on 127.0.0.1:443 by default. The
# certificate and key are made and trusted by stubs/licence/install.sh, which also points the
# host name at 127.0.0.1 in /etc/hosts and starts this script.

import argparse
import http.server
import socket
import ssl
import sys
import urllib.parse

CERT_DIR = "/etc/dradaria-licence"

REFUSAL_PREFIX = "Lisans bulunamadı: "
NO_LICENCE_LEFT = "Lisans yok: kalan süre 0 gün"
NEVER_ANSWER = "Okkk"  # the one answer the program accepts; this stand-in never gives it

MAX_BODY = 64 * 1024


def _refusal(mac):
    # The MAC is echoed only as information, cut short and kept to printable characters.
    mac = "".join(ch for ch in mac[:64] if ch.isprintable())
    text = REFUSAL_PREFIX + (mac if mac else "(MAC yok)")
    assert text.strip() != NEVER_ANSWER
    return text


class Handler(http.server.BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"  # the program sends KeepAlive; every answer has Content-Length
    server_version = "dradaRia-licence-stand-in/1"
    timeout = 30

    def _send(self, code, text):
        body = text.encode("utf-8")
        self.send_response(code)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        if self.command != "HEAD":
            self.wfile.write(body)

    def _read_form(self):
        try:
            length = int(self.headers.get("Content-Length") or 0)
        except ValueError:
            length = 0
        length = max(0, min(length, MAX_BODY))
        raw = self.rfile.read(length) if length else b""
        return urllib.parse.parse_qs(raw.decode("latin-1"), keep_blank_values=True)

    def do_POST(self):
        path = urllib.parse.urlsplit(self.path).path
        form = self._read_form()
        if path == "/erp/LisansKontrol.php":
            self._send(200, _refusal(form.get("mac", [""])[0]))
        elif path == "/erp/KalanLisansSuresiVer.php":
            self._send(200, NO_LICENCE_LEFT)
        elif path == "/erp/DisIPVer.php":
            self._send(200, self.client_address[0])
        else:
            self._send(404, "Bulunamadı")

    def _not_found(self):
        self._send(404, "Bulunamadı")

    do_GET = do_HEAD = do_PUT = do_DELETE = do_PATCH = do_OPTIONS = _not_found

    def log_message(self, fmt, *args):
        sys.stderr.write("%s - %s\n" % (self.address_string(), fmt % args))
        sys.stderr.flush()


class TLSServer(http.server.ThreadingHTTPServer):
    daemon_threads = True
    allow_reuse_address = True
    address_family = socket.AF_INET

    def __init__(self, addr, context):
        self.context = context
        super().__init__(addr, Handler)

    def finish_request(self, request, client_address):
        # The TLS handshake runs here, in the request's own thread, so a slow or broken client
        # cannot hold up accept().
        request.settimeout(30)
        try:
            tls = self.context.wrap_socket(request, server_side=True)
        except (ssl.SSLError, OSError) as e:
            # A plain TCP probe or a client that does not trust the certificate: one line, no trace.
            sys.stderr.write("%s - TLS handshake failed: %s\n" % (client_address[0], e))
            sys.stderr.flush()
            return
        try:
            super().finish_request(tls, client_address)
        finally:
            try:
                tls.close()
            except OSError:
                pass


def main():
    p = argparse.ArgumentParser(description="Stand-in for the dradaRia licence server (always refuses).")
    p.add_argument("--host", default="127.0.0.1")
    p.add_argument("--port", type=int, default=443)
    p.add_argument("--cert", default=CERT_DIR + "/licence.crt")
    p.add_argument("--key", default=CERT_DIR + "/licence.key")
    a = p.parse_args()

    ctx = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
    ctx.minimum_version = ssl.TLSVersion.TLSv1_2
    ctx.load_cert_chain(a.cert, a.key)

    srv = TLSServer((a.host, a.port), ctx)
    sys.stderr.write("licence stand-in (always refuses) on https://%s:%d\n" % (a.host, a.port))
    sys.stderr.flush()
    try:
        srv.serve_forever()
    except KeyboardInterrupt:
        pass
    finally:
        srv.server_close()


if __name__ == "__main__":
    main()

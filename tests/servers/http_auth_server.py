# HTTP server on 127.0.0.1 for the download tests, in one of two modes:
#   auth  - serves FOLDER, but only to requests with Basic credentials USER:PASSWORD (else 401)
#   proxy - a forward proxy: relays absolute-URL requests that carry Proxy-Authorization USER:PASSWORD (else 407)
# Usage: /usr/bin/python3 http_auth_server.py MODE PORT FOLDER USER PASSWORD
import base64, functools, sys, urllib.error, urllib.request
from http.server import SimpleHTTPRequestHandler, ThreadingHTTPServer

mode, port, folder, user, password = sys.argv[1], int(sys.argv[2]), sys.argv[3], sys.argv[4], sys.argv[5]
expected = "Basic " + base64.b64encode((user + ":" + password).encode()).decode()


class Handler(SimpleHTTPRequestHandler):
    def do_GET(self):
        if mode == "auth":
            if self.headers.get("Authorization") != expected:
                self.send_response(401)
                self.send_header("WWW-Authenticate", 'Basic realm="test"')
                self.send_header("Content-Length", "0")
                self.end_headers()
                return
            return super().do_GET()
        if self.headers.get("Proxy-Authorization") != expected:
            self.send_response(407)
            self.send_header("Proxy-Authenticate", 'Basic realm="proxy"')
            self.send_header("Content-Length", "0")
            self.end_headers()
            return
        request = urllib.request.Request(self.path)
        if self.headers.get("Authorization"):
            request.add_header("Authorization", self.headers.get("Authorization"))
        try:
            upstream = urllib.request.build_opener(urllib.request.ProxyHandler({})).open(request)
        except urllib.error.HTTPError as error:
            upstream = error
        data = upstream.read()
        self.send_response(upstream.status)
        for header in ("Content-Type", "WWW-Authenticate"):
            if upstream.headers.get(header):
                self.send_header(header, upstream.headers.get(header))
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def log_message(self, *args):
        pass


ThreadingHTTPServer(("127.0.0.1", port), functools.partial(Handler, directory=folder)).serve_forever()

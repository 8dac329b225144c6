# STAND-IN: the vendor's update server. Serves this folder (data/download/HEM4100.xml, the release
# file that the update check reads) over HTTPS on 127.0.0.1:PORT. Its certificate for 127.0.0.1 is
# self-signed, made by openssl on first use in stubs/tls/ and added to this user's Mono trust store
# (the hashed folder that cert-sync fills, without removing what else it holds), so the program
# checks it as it checks any server's.
#   python3 stubs/update/serve.py PORT
import functools, http.server, os, shutil, ssl, subprocess, sys

here = os.path.dirname(os.path.abspath(__file__))
tls = os.path.join(here, "..", "tls")
cert, key = os.path.join(tls, "cert.pem"), os.path.join(tls, "key.pem")
if not os.path.exists(cert):
    os.makedirs(tls, exist_ok=True)
    subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "3650",
                    "-subj", "/CN=127.0.0.1", "-addext", "subjectAltName=IP:127.0.0.1",
                    "-keyout", key, "-out", cert], check=True, capture_output=True)
name = subprocess.run(["openssl", "x509", "-in", cert, "-noout", "-subject_hash"],
                      check=True, capture_output=True, text=True).stdout.strip() + ".0"
store = os.path.join(os.environ.get("XDG_CONFIG_HOME", os.path.expanduser("~/.config")), ".mono", "new-certs", "Trust")
os.makedirs(store, exist_ok=True)
shutil.copy(cert, os.path.join(store, name))

server = http.server.HTTPServer(("127.0.0.1", int(sys.argv[1])),
                                functools.partial(http.server.SimpleHTTPRequestHandler, directory=here))
context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
context.load_cert_chain(cert, key)
server.socket = context.wrap_socket(server.socket, server_side=True)
server.serve_forever()

#!/usr/bin/python3
"""Stand-in for the mail server the alarms and the test mail go to, built on Debian's
python3-aiosmtpd (run it with /usr/bin/python3).

Serves SMTP on localhost (port 25 by default) with STARTTLS and a self-signed certificate for
"localhost", made once in stubs/mailcert/ and added to the Mono trust store of this HOME
(cert-sync --user; Mono trusts one certificate per name, so every start uses the same one).
Logins are accepted only with the LOGIN and PASSWORD given here. Each message received is saved
to FOLDER as NNNN.eml.
"""
import argparse, os, signal, ssl, subprocess, threading, warnings

from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult, LoginPassword


class SaveToFolder:
    def __init__(self, folder):
        self.folder = folder

    async def handle_DATA(self, server, session, envelope):
        count = len([n for n in os.listdir(self.folder) if n.endswith('.eml')])
        with open(os.path.join(self.folder, '%04d.eml' % (count + 1)), 'wb') as f:
            f.write(envelope.original_content or envelope.content)
        return '250 Message accepted for delivery'


def certificate():
    folder = os.path.join(os.path.dirname(os.path.abspath(__file__)), 'mailcert')
    os.makedirs(folder, exist_ok=True)
    cert, key = os.path.join(folder, 'cert.pem'), os.path.join(folder, 'key.pem')
    if not os.path.exists(cert):
        subprocess.run(['openssl', 'req', '-x509', '-newkey', 'rsa:2048', '-nodes', '-days', '3650',
                        '-subj', '/CN=localhost', '-addext', 'subjectAltName=DNS:localhost',
                        '-keyout', key, '-out', cert], check=True, capture_output=True)
    subprocess.run(['cert-sync', '--user', cert], check=True, capture_output=True)
    context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
    with warnings.catch_warnings():
        warnings.simplefilter('ignore', DeprecationWarning)
        context.minimum_version = ssl.TLSVersion.TLSv1
    context.set_ciphers('DEFAULT:@SECLEVEL=0')
    context.load_cert_chain(cert, key)
    return context


def main():
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument('--folder', required=True)
    p.add_argument('--login', required=True)
    p.add_argument('--password', required=True)
    p.add_argument('--port', type=int, default=25)
    a = p.parse_args()
    os.makedirs(a.folder, exist_ok=True)

    def authenticate(server, session, envelope, mechanism, auth_data):
        ok = isinstance(auth_data, LoginPassword) and \
            auth_data.login.decode() == a.login and auth_data.password.decode() == a.password
        return AuthResult(success=ok, handled=False)

    controller = Controller(SaveToFolder(a.folder), hostname='localhost', port=a.port,
                            tls_context=certificate(), authenticator=authenticate)
    controller.start()
    print('mail server on localhost:%d, messages in %s' % (a.port, a.folder), flush=True)
    done = threading.Event()
    signal.signal(signal.SIGTERM, lambda *_: done.set())
    signal.signal(signal.SIGINT, lambda *_: done.set())
    done.wait()
    controller.stop()


if __name__ == '__main__':
    main()

"""Stand-in for the SMTP server smtp.zoho.com:587 that mandarmailregistro sends the registration
mail through: STARTTLS with the certificate that stubs/start makes, AUTH with the one account
that the code sends, and every mail kept as a .eml file in the mail folder.
Usage: smtp.py CERT KEY MAILDIR"""
import os, ssl, sys, time, uuid
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

USER, PASSWORD = b"registro@proveedor.example", b"SMTP_PASSWORD_PLACEHOLDER"


class Guardar:
    def __init__(self, carpeta):
        self.carpeta = carpeta

    async def handle_DATA(self, server, session, envelope):
        ruta = os.path.join(self.carpeta, "%d-%s.eml" % (time.time(), uuid.uuid4().hex[:8]))
        with open(ruta, "wb") as f:
            f.write(envelope.content)
        return "250 OK"


def autenticar(server, session, envelope, mechanism, auth_data):
    ok = getattr(auth_data, "login", None) == USER and getattr(auth_data, "password", None) == PASSWORD
    return AuthResult(success=ok)


def main():
    cert, key, carpeta = sys.argv[1:4]
    os.makedirs(carpeta, exist_ok=True)
    contexto = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
    contexto.set_ciphers("DEFAULT@SECLEVEL=0")
    contexto.load_cert_chain(cert, key)
    servidor = Controller(Guardar(carpeta), hostname="127.0.0.1", port=587, tls_context=contexto,
                          require_starttls=True, authenticator=autenticar, auth_required=True)
    servidor.start()
    while True:
        time.sleep(3600)


if __name__ == "__main__":
    main()

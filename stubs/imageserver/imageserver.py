# Stand-in for the outside image web server (inicial.URLImagenes), used only to run/test this
# program here. It serves a working copy of the demo photos in ./fotos (grey, each showing its
# number and plate, e.g. "F1 ABC123") and answers cambiarPlaca.php by renaming a photo in that
# copy; the files in ./fotos are never changed.
#   Monitoreo:  /<yyyyMMdd>/<placa>-1.jpg, -2.jpg, -3.jpg
#   Correcion:  /fotosANPR/<A>/<AB>/<PlacasReservadas(ABC)>/<placa>-<1 Ingreso|2 Salida>.jpg
# XYZ789 deliberately has no Correcion photo, so the program shows its "not available" image.
# Usage: python3 imageserver.py [port] [folder]   (folder is emptied first; default a temp dir)
import os, shutil, sys, tempfile
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import parse_qs, unquote, urlsplit

RESERVADAS = {"CON": "CON-", "AUX": "AUX-", "NUL": "NUL-", "PRN": "PRN-"}


def ruta_anpr(placa, tipo):
    carpeta = os.path.join("fotosANPR", placa[0], placa[:2], RESERVADAS.get(placa[:3], placa[:3]))
    return os.path.join(ROOT, carpeta, "%s-%s.jpg" % (placa, tipo))


class Handler(BaseHTTPRequestHandler):
    def responder(self, code, body, tipo="text/plain"):
        self.send_response(code)
        self.send_header("Content-Type", tipo)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def cambiar_placa(self, query):
        q = {k: v[0] for k, v in parse_qs(query).items()}
        nuevo, anterior, tipo = q.get("nombre", ""), q.get("nombreAnterior", ""), q.get("tipo", "")
        if len(nuevo) < 3 or len(anterior) < 3 or not tipo:
            return b"No"
        origen, destino = ruta_anpr(anterior, tipo), ruta_anpr(nuevo, tipo)
        if not os.path.isfile(origen):
            return b"No"
        os.makedirs(os.path.dirname(destino), exist_ok=True)
        os.replace(origen, destino)
        print("renombrada %s -> %s" % (os.path.relpath(origen, ROOT), os.path.relpath(destino, ROOT)), flush=True)
        return b"Si"

    def do_GET(self):
        url = urlsplit(self.path)
        if url.path == "/cambiarPlaca.php":
            return self.responder(200, self.cambiar_placa(url.query))
        archivo = os.path.join(ROOT, unquote(url.path).lstrip("/"))
        if not os.path.isfile(archivo):
            return self.responder(404, b"No encontrado")
        with open(archivo, "rb") as f:
            self.responder(200, f.read(), "image/jpeg")

    def do_POST(self):
        self.rfile.read(int(self.headers.get("Content-Length") or 0))
        self.do_GET()

    def log_message(self, *args):
        pass


if __name__ == "__main__":
    puerto = int(sys.argv[1]) if len(sys.argv) > 1 else 8080
    ROOT = sys.argv[2] if len(sys.argv) > 2 else tempfile.mkdtemp(prefix="fotos-")
    shutil.rmtree(ROOT, ignore_errors=True)
    shutil.copytree(os.path.join(os.path.dirname(os.path.abspath(__file__)), "fotos"), ROOT)
    servidor = HTTPServer(("127.0.0.1", puerto), Handler)
    print("Servidor de imagenes en http://127.0.0.1:%d sirviendo %s" % (puerto, ROOT), flush=True)
    servidor.serve_forever()

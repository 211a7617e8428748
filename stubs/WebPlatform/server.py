#!/usr/bin/env python3
"""Local stand-in for the program's web platform (the HTTP API that SCCProfAPI.vb calls), not the
platform itself. It checks user, password and hash, keeps what it is sent in the folder --datos
(datos.json: products, company data, cover and log; imagenes/<URL-encoded prod_id>.jpg, logo.jpg
and portada.jpg: the images) and answers each method as SCCProfAPI's callers read the reply: a JSON
value on success, a text starting with "Error" on a refusal. recuperoproducto answers from the
products it keeps. setup.sh starts it (start_web_platform)."""
import argparse, base64, json, os, threading
from datetime import datetime
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qsl, quote, unquote, urlsplit

# Methods the program calls without a hash; every other one must carry it.
SIN_HASH = {"verificoEstadoDelServicio", "agregoActualizoDatosProducto", "deleteALLProductosWEB"}
lock = threading.Lock()


def valor(v):
    # The program wraps each encoded value in literal apostrophes: &prod_id='A%201'.
    return v[1:-1] if len(v) >= 2 and v[0] == v[-1] == "'" else v


class Plataforma:
    def __init__(self, carpeta, usuario, clave, hash_):
        self.carpeta, self.usuario, self.clave, self.hash = carpeta, usuario, clave, hash_
        os.makedirs(os.path.join(carpeta, "imagenes"), exist_ok=True)
        self.archivo = os.path.join(carpeta, "datos.json")
        self.datos = {"productos": {}, "empresa": {}, "portada": {}, "log": []}
        if os.path.exists(self.archivo):
            with open(self.archivo, encoding="utf-8") as f:
                self.datos.update(json.load(f))

    def guardar(self):
        with open(self.archivo + ".tmp", "w", encoding="utf-8") as f:
            json.dump(self.datos, f, ensure_ascii=False, indent=1)
        os.replace(self.archivo + ".tmp", self.archivo)

    def imagen(self, nombre, cuerpo):
        # Body: imagen=\<base64>, with '+' sent as %2B.
        if not cuerpo.startswith("imagen="):
            return False
        datos = base64.b64decode(unquote(cuerpo[len("imagen="):]).lstrip("\\"))
        if not datos:
            return False
        with open(os.path.join(self.carpeta, nombre), "wb") as f:
            f.write(datos)
        return True

    def atender(self, p, cuerpo):
        metodo = p.get("method", "")
        if p.get("user") != self.usuario or p.get("pass") != self.clave:
            return "Error: usuario o clave incorrectos"
        if ("hash" in p or metodo not in SIN_HASH) and p.get("hash") != self.hash:
            return "Error: hash incorrecto"
        d = self.datos
        if metodo == "verificoEstadoDelServicio":
            return json.dumps("OK")
        if metodo == "recuperoproducto":
            prod = d["productos"].get(p.get("id", ""))
            return json.dumps(prod, ensure_ascii=False) if prod else "Error: producto inexistente"
        if metodo == "agregoActualizoDatosProducto":
            if not p.get("prod_id"):
                return "Error: falta prod_id"
            d["productos"][p["prod_id"]] = {k: v for k, v in p.items() if k not in ("user", "pass", "hash", "method")}
        elif metodo == "actualizoImagenesProductos":
            if not p.get("prod_id") or not self.imagen(os.path.join("imagenes", quote(p["prod_id"], safe="") + ".jpg"), cuerpo):
                return "Error: falta prod_id o la imagen"
        elif metodo == "actualizoDatosEmpresa":
            d["empresa"] = {k: p.get(k, "") for k in ("com_nombre", "com_telefono", "com_direccion")}
            d["empresa"]["logo"] = self.imagen("logo.jpg", cuerpo)
        elif metodo == "actualizacionPortada":
            d["portada"] = {k: p.get(k, "") for k in ("mens_ppal", "mens_1", "mens_2", "mens_3", "hora1", "hora2",
                                                      "hora3", "tmail", "twhat", "twhatn", "mens_color")}
            d["portada"]["imagen"] = self.imagen("portada.jpg", cuerpo)
        elif metodo == "cargoLOG":
            d["log"].append({"fecha": datetime.now().isoformat(timespec="seconds"),
                             "tipo": p.get("vLogTipo", ""), "detalle": p.get("vLogDet", "")})
        elif metodo == "deleteProductos":
            d["productos"].pop(p.get("prod_id", ""), None)
        elif metodo == "deleteALLProductosWEB":
            d["productos"].clear()
        else:
            return "Error: metodo desconocido " + metodo
        self.guardar()
        return json.dumps("OK")


class Manejador(BaseHTTPRequestHandler):
    def leer_cuerpo(self):
        if self.headers.get("Transfer-Encoding", "").lower() == "chunked":
            partes = []
            while True:
                n = int(self.rfile.readline().split(b";")[0], 16)
                partes.append(self.rfile.read(n))
                self.rfile.readline()
                if n == 0:
                    return b"".join(partes)
        return self.rfile.read(int(self.headers.get("Content-Length") or 0))

    def atender(self):
        cuerpo = self.leer_cuerpo().decode("utf-8", "replace")
        p = {k: valor(v) for k, v in parse_qsl(urlsplit(self.path).query, keep_blank_values=True)}
        with lock:
            try:
                respuesta = self.server.plataforma.atender(p, cuerpo)
            except Exception as ex:
                respuesta = "Error: " + repr(ex)
        respuesta = respuesta.encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(respuesta)))
        self.end_headers()
        self.wfile.write(respuesta)

    do_GET = do_POST = do_PUT = atender


if __name__ == "__main__":
    a = argparse.ArgumentParser(description=__doc__)
    a.add_argument("--puerto", type=int, default=8086)
    a.add_argument("--datos", required=True)
    a.add_argument("--usuario", required=True)
    a.add_argument("--clave", required=True)
    a.add_argument("--hash", required=True)
    o = a.parse_args()
    servidor = ThreadingHTTPServer(("127.0.0.1", o.puerto), Manejador)
    servidor.plataforma = Plataforma(o.datos, o.usuario, o.clave, o.hash)
    servidor.serve_forever()

# Stand-in for the commanding server of the kiosk programs (Inicial, InterfaceCliente), used
# only to run/test them here. It accepts one client at a time on 127.0.0.1, sends each line
# typed on standard input to it without the line ending (e.g. DT@COM7@inciarTarjeta or
# activarMueble:presentacion.mp4:Bienvenido) and prints each block the client sends, one to a line.
# Usage: python3 servidor.py [port]   (default 8555; ends when standard input ends)
import socket, sys, threading

cliente = None
ESCAPES = str.maketrans({"\r": "\\r", "\n": "\\n", "\0": "\\0"})


def atender(servidor):
    global cliente
    while True:
        conexion, direccion = servidor.accept()
        cliente = conexion
        print("Cliente conectado %s:%d" % direccion, flush=True)
        try:
            while True:
                datos = conexion.recv(4096)
                if not datos:
                    break
                print("<- " + datos.decode("utf-8", "replace").translate(ESCAPES), flush=True)
        except OSError:
            pass
        cliente = None
        conexion.close()
        print("Cliente desconectado %s:%d" % direccion, flush=True)


if __name__ == "__main__":
    puerto = int(sys.argv[1]) if len(sys.argv) > 1 else 8555
    servidor = socket.socket()
    servidor.setsockopt(socket.SOL_SOCKET, socket.SO_REUSEADDR, 1)
    servidor.bind(("127.0.0.1", puerto))
    servidor.listen(5)
    print("Servidor de comandos en 127.0.0.1:%d; escriba un comando por linea" % puerto, flush=True)
    threading.Thread(target=atender, args=(servidor,), daemon=True).start()
    for linea in sys.stdin:
        comando = linea.rstrip("\r\n")
        if not comando:
            continue
        if cliente is None:
            print("Sin cliente conectado; no se envio: " + comando, flush=True)
            continue
        try:
            cliente.sendall(comando.encode("utf-8"))
            print("-> " + comando, flush=True)
        except OSError as error:
            print("No se pudo enviar: %s" % error, flush=True)

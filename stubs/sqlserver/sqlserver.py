# Stand-in for SQL Server, used only to run/test this program here (no SQL Server runs on this
# machine). It speaks the part of TDS 7.4 that Mono's SqlClient uses (PRELOGIN without encryption,
# LOGIN7 with any user, SQL batches, RPC sp_executesql with typed parameters, attention) and hands
# the SQL to an in-memory SQLite database built at start from SIGIR/SIGIR.sql and demo.sql.
# T-SQL that SQLite lacks is translated: SELECT TOP n (-> LIMIT n), GETDATE() (a function),
# IDENTITY(1,1) (-> INTEGER PRIMARY KEY); NVARCHAR columns compare without case (COLLATE NOCASE).
# Tables keyed by INT/BIGINT are WITHOUT ROWID, so that, as in SQL Server, a read without ORDER BY
# gives their rows in key order.
# DATETIME columns keep ISO text: triggers turn written date text ('12/14/2026 8:00:00 AM',
# '14/12/2026 08:00:00', ISO) into it, and reads give DATETIME values.
# Usage: python3 sqlserver.py [port]   (default 1433, on 127.0.0.1)
import datetime, os, re, socketserver, sqlite3, struct, sys, threading

AQUI = os.path.dirname(os.path.abspath(__file__))
ESQUEMA = os.path.join(AQUI, '..', '..', 'SIGIR', 'SIGIR.sql')
DEMO = os.path.join(AQUI, 'demo.sql')
COLACION = bytes.fromhex('0904D00034')          # SQL_Latin1_General_CP1_CI_AS
BASE_1900 = datetime.datetime(1900, 1, 1)
ERROR_FECHA = 'Conversion failed when converting date and/or time from character string.'

# ---- dates ---------------------------------------------------------------------------------
FECHA = re.compile(r'(\d{1,4})[-/.](\d{1,2})[-/.](\d{1,4})(?:[ T]+(\d{1,2}):(\d{2})'
                   r'(?::(\d{2})(?:[.,](\d{1,7}))?)?)?\s*(?:([ap])\.?\s*m\.?)?', re.I)


def leer_fecha(texto):
    """Date text as SQL Server (us_english) reads it -> datetime, or None. Month first unless
    the first number is over 12 (then day first); a 4-digit first number is the year."""
    t = re.sub(r'^(\d{4})(\d{2})(\d{2})(?!\d)', r'\1-\2-\3', str(texto).strip())
    m = FECHA.fullmatch(t)
    if not m:
        return None
    a, b, c, h, mi, s, fr, ap = m.groups()
    if len(a) == 4:
        y, mo, d = a, b, c
    elif int(a) > 12:
        d, mo, y = a, b, c
    else:
        mo, d, y = a, b, c
    y = int(y)
    y += 2000 if y < 50 else 1900 if y < 100 else 0
    h = int(h or 0)
    if ap:
        h = h % 12 + (12 if ap.lower() == 'p' else 0)
    try:
        return datetime.datetime(y, int(mo), int(d), h, int(mi or 0), int(s or 0),
                                 int((fr or '0').ljust(6, '0')[:6]))
    except ValueError:
        return None


def texto_fecha(v):
    return v.isoformat(' ', 'milliseconds' if v.microsecond else 'seconds')


def normalizar_fecha(v):
    d = leer_fecha(v) if isinstance(v, str) else None
    return d and texto_fecha(d)


def fecha_tds(v):
    """datetime -> TDS DATETIME: days since 1900-01-01 and 1/300 seconds."""
    delta = v - BASE_1900
    tics = round((delta.seconds + delta.microseconds / 1e6) * 300)
    dias = delta.days + tics // 25920000
    return struct.pack('<iI', dias, tics % 25920000)


# ---- database ------------------------------------------------------------------------------
class Grande(int):
    """A value read from a BIGINT column (sent as bigint, not int)."""


sqlite3.register_converter('BIGINT', lambda b: Grande(b))
sqlite3.register_converter('INT', lambda b: int(float(b)))
sqlite3.register_converter('INTEGER', lambda b: int(float(b)))
sqlite3.register_converter('FLOAT', float)
sqlite3.register_converter('DATETIME', lambda b: leer_fecha(b.decode()))
TIPO_DECLARADO = {'INT': 'i4', 'INTEGER': 'i4', 'BIGINT': 'i8', 'FLOAT': 'f8', 'DATETIME': 'dt'}


def abrir_base():
    """Fresh in-memory database from the schema and the demo data; also column name -> type."""
    db = sqlite3.connect(':memory:', detect_types=sqlite3.PARSE_DECLTYPES,
                         check_same_thread=False, isolation_level=None)
    db.create_function('GETDATE', 0, lambda: texto_fecha(datetime.datetime.now()))
    db.create_function('sigir_fecha', 1, normalizar_fecha, deterministic=True)
    with open(ESQUEMA, encoding='utf-8-sig') as f:
        esquema = f.read()
    esquema = re.sub(r'\bINT\s+IDENTITY\s*\(\s*1\s*,\s*1\s*\)', 'INTEGER', esquema, flags=re.I)
    esquema = re.sub(r'\bNVARCHAR\s*\(\s*\d+\s*\)', r'\g<0> COLLATE NOCASE', esquema, flags=re.I)
    esquema = re.sub(r'^\s*GO\s*$', '', esquema, flags=re.I | re.M)
    esquema = re.sub(r'(\bCREATE\s+TABLE\b[^;]*\b(?:BIG)?INT\s+PRIMARY\s+KEY[^;]*\))', r'\1 WITHOUT ROWID', esquema, flags=re.I)
    db.executescript(esquema)
    tipos = {}
    for (tabla,) in db.execute("SELECT name FROM sqlite_master WHERE type = 'table'").fetchall():
        columnas = db.execute('PRAGMA table_info("%s")' % tabla).fetchall()
        for c in columnas:
            tipos.setdefault(c[1].lower(), TIPO_DECLARADO.get(re.split(r'[ (]', c[2].upper())[0], 'nv'))
        fechas = [c[1] for c in columnas if c[2].upper() == 'DATETIME']
        clave = next(c[1] for c in columnas if c[5] == 1)
        if not fechas:
            continue
        malas = ' OR '.join('(NEW.%s IS NOT NULL AND sigir_fecha(NEW.%s) IS NULL)' % (c, c) for c in fechas)
        poner = ', '.join('%s = sigir_fecha(%s)' % (c, c) for c in fechas)
        for evento in ('INSERT', 'UPDATE'):
            db.execute('CREATE TRIGGER "%s_fechas_%s" AFTER %s ON "%s" BEGIN '
                       "SELECT RAISE(ABORT, '%s') WHERE %s; "
                       'UPDATE "%s" SET %s WHERE %s = NEW.%s; END'
                       % (tabla, evento, evento, tabla, ERROR_FECHA, malas, tabla, poner, clave, clave))
    with open(DEMO, encoding='utf-8-sig') as f:
        db.executescript(f.read())
    return db, tipos


DB, TIPOS = None, {}
CANDADO = threading.Lock()
TOP = re.compile(r'^\s*SELECT\s+TOP\s+\(?\s*(\d+)\s*\)?', re.I)
COMANDOS = {'select': 0xC1, 'insert': 0xC3, 'delete': 0xC4, 'update': 0xC5}


def traducir(sql):
    m = TOP.match(sql)
    if m:
        sql = 'SELECT ' + sql[m.end():].rstrip().rstrip(';') + ' LIMIT ' + m.group(1)
    return sql


def ejecutar(sql, parametros):
    """-> (column names or None, rows, row count); raises on a failing statement."""
    with CANDADO:
        cur = DB.execute(traducir(sql), parametros)
        if cur.description:
            filas = cur.fetchall()
            return [d[0] for d in cur.description], filas, len(filas)
        return None, [], cur.rowcount


# ---- TDS tokens ----------------------------------------------------------------------------
def b_varchar(s):
    d = s.encode('utf-16-le')
    return bytes([len(d) // 2]) + d


def us_varchar(s):
    d = s.encode('utf-16-le')
    return struct.pack('<H', len(d) // 2) + d


def con_largo(token, cuerpo):
    return bytes([token]) + struct.pack('<H', len(cuerpo)) + cuerpo


def envchange(tipo, nuevo, viejo):
    return con_largo(0xE3, bytes([tipo]) + nuevo + viejo)


def hecho(token, estado, comando=0, cuenta=0):
    """DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF). estado: 0x02 error, 0x10 count, 0x20 attention."""
    return struct.pack('<BHHQ', token, estado, comando, cuenta)


def error(mensaje, numero=50000):
    cuerpo = struct.pack('<iBB', numero, 1, 16) + us_varchar(mensaje[:2000]) + b_varchar('SIGIR') \
        + b_varchar('') + struct.pack('<i', 1)
    return con_largo(0xAA, cuerpo)


def tipo_columna(nombre, valores):
    v = next((x for x in valores if x is not None), None)
    if v is None:
        return TIPOS.get(nombre.lower(), 'nv')
    if isinstance(v, Grande):
        return 'i8'
    if isinstance(v, int):
        return 'i4'
    if isinstance(v, float):
        return 'f8'
    if isinstance(v, datetime.datetime):
        return 'dt'
    return 'nv'


METADATOS = {'i4': b'\x26\x04', 'i8': b'\x26\x08', 'f8': b'\x6D\x08', 'dt': b'\x6F\x08',
             'nv': b'\xE7\x40\x1F' + COLACION}


def valor_tds(t, v):
    if t == 'nv':
        if v is None:
            return b'\xFF\xFF'
        d = str(v).encode('utf-16-le')
        return struct.pack('<H', len(d)) + d
    if v is None:
        return b'\x00'
    if t == 'i4':
        return b'\x04' + struct.pack('<i', int(v))
    if t == 'i8':
        return b'\x08' + struct.pack('<q', int(v))
    if t == 'f8':
        return b'\x08' + struct.pack('<d', float(v))
    return b'\x08' + fecha_tds(v)


def resultado(columnas, filas):
    """COLMETADATA and ROW tokens."""
    tipos = [tipo_columna(c, [f[i] for f in filas]) for i, c in enumerate(columnas)]
    out = [b'\x81', struct.pack('<H', len(columnas))]
    for c, t in zip(columnas, tipos):
        out += [struct.pack('<IH', 0, 0x0001), METADATOS[t], b_varchar(c)]
    for f in filas:
        out.append(b'\xD1')
        out += [valor_tds(t, v) for t, v in zip(tipos, f)]
    return b''.join(out)


def responder(sql, parametros, rpc):
    """Runs one statement; the tokens of its answer (batch, or sp_executesql when rpc)."""
    comando = COMANDOS.get((sql.split() or [''])[0].lower(), 0)
    fin = 0xFF if rpc else 0xFD
    try:
        columnas, filas, cuenta = ejecutar(sql, parametros)
    except Exception as e:
        out = error(str(e)) + hecho(fin, 0x02, comando)
        return out + (struct.pack('<Bi', 0x79, 1) + hecho(0xFE, 0x02, 0xE0) if rpc else b'')
    out = resultado(columnas, filas) if columnas else b''
    out += hecho(fin, 0x10 if cuenta >= 0 else 0, comando, max(cuenta, 0))
    return out + (struct.pack('<Bi', 0x79, 0) + hecho(0xFE, 0, 0xE0) if rpc else b'')


# ---- reading client messages ---------------------------------------------------------------
class Lector:
    def __init__(self, datos):
        self.d, self.p = datos, 0

    def bytes(self, n):
        self.p += n
        return self.d[self.p - n:self.p]

    def num(self, formato):
        return struct.unpack('<' + formato, self.bytes(struct.calcsize('<' + formato)))[0]

    def texto(self, n):
        return self.bytes(2 * n).decode('utf-16-le')

    def parametro(self):
        """TYPE_INFO and value of one RPC parameter -> Python value for SQLite."""
        t = self.num('B')
        if t in (0x26, 0x6D, 0x6F):                    # INTN FLTN DATETIMN
            self.num('B')
            b = self.bytes(self.num('B'))
            if not b:
                return None
            if t == 0x26:
                return int.from_bytes(b, 'little', signed=True)
            if t == 0x6D:
                return struct.unpack('<d', b)[0]
            dias, tics = struct.unpack('<iI', b)
            return BASE_1900 + datetime.timedelta(days=dias, milliseconds=round(tics * 10 / 3))
        if t == 0xE7:                                    # NVARCHAR
            self.bytes(7)                                # maximum length, collation
            n = self.num('H')
            return None if n == 0xFFFF else self.bytes(n).decode('utf-16-le')
        raise ValueError('Tipo de parametro TDS 0x%02X no soportado por el sustituto' % t)


def prelogin():
    """Answer: version 11.0, encryption NOT_SUP, instance OK, no thread id, no MARS."""
    opciones = [(0, bytes([11, 0, 0x0C, 0x38, 0, 0])), (1, b'\x02'), (2, b'\x00'), (3, b''), (4, b'\x00')]
    cabecera, datos = b'', b''
    inicio = 5 * len(opciones) + 1
    for token, valor in opciones:
        cabecera += struct.pack('>BHH', token, inicio + len(datos), len(valor))
        datos += valor
    return cabecera + b'\xFF' + datos


class Sesion(socketserver.BaseRequestHandler):
    def leer(self, n):
        partes = []
        while n:
            b = self.request.recv(n)
            if not b:
                raise ConnectionError('closed')
            partes.append(b)
            n -= len(b)
        return b''.join(partes)

    def recibir(self):
        """One client message (all its packets) -> (packet type, data)."""
        datos = []
        while True:
            tipo, estado, largo = struct.unpack('>BBH', self.leer(8)[:4])
            datos.append(self.leer(largo - 8))
            if estado & 1:
                return tipo, b''.join(datos)

    def enviar(self, datos):
        """Tabular result (type 4), split into packets of the agreed size."""
        tam = self.tam - 8
        partes = [datos[i:i + tam] for i in range(0, len(datos), tam)] or [b'']
        self.request.sendall(b''.join(
            struct.pack('>BBHHBB', 4, int(n == len(partes) - 1), len(p) + 8, self.spid, (n + 1) % 256, 0) + p
            for n, p in enumerate(partes)))

    def login(self, d):
        off, n = struct.unpack('<HH', d[68:72])
        base = d[off:off + 2 * n].decode('utf-16-le') or 'master'
        tam = struct.unpack('<I', d[8:12])[0] or 4096
        ack = b'\x01' + bytes([0x74, 0, 0, 4]) + b_varchar('SIGIR SQL Server stand-in') + bytes([11, 0, 0x0C, 0x38])
        out = envchange(1, b_varchar(base), b_varchar('master')) \
            + envchange(7, bytes([5]) + COLACION, b'\x00') \
            + con_largo(0xAD, ack) \
            + envchange(4, b_varchar(str(tam)), b_varchar(str(self.tam))) \
            + hecho(0xFD, 0)
        self.enviar(out)
        self.tam = tam

    def rpc(self, d):
        r = Lector(d)
        r.bytes(r.num('I') - 4)                          # ALL_HEADERS
        n = r.num('H')
        if n == 0xFFFF:                                  # procedure id; 10 is sp_executesql
            n = r.num('H')
            nombre = 'sp_executesql' if n == 10 else 'procedure %d' % n
        else:
            nombre = r.texto(n)
        r.num('H')                                       # option flags
        valores = []
        while r.p < len(d) and d[r.p] not in (0x80, 0xFE, 0xFF):
            pnombre = r.texto(r.num('B'))
            r.num('B')                                   # status flags
            valores.append((pnombre, r.parametro()))
        if nombre.lower().split('.')[-1] != 'sp_executesql' or not valores:
            return error("Could not find stored procedure '%s'." % nombre, 2812) + hecho(0xFE, 0x02, 0xE0)
        parametros = {}
        for pnombre, v in valores[2:]:
            if isinstance(v, datetime.datetime):
                v = texto_fecha(v)
            parametros[pnombre.lstrip('@')] = v
        return responder(valores[0][1] or '', parametros, True)

    def handle(self):
        self.tam, self.spid = 4096, 51 + threading.get_ident() % 1000
        try:
            while True:
                tipo, datos = self.recibir()
                if tipo == 0x12:                         # PRELOGIN
                    self.enviar(prelogin())
                elif tipo == 0x10:                       # LOGIN7
                    self.login(datos)
                elif tipo == 0x01:                       # SQL batch, after ALL_HEADERS
                    inicio = struct.unpack('<I', datos[:4])[0]
                    self.enviar(responder(datos[inicio:].decode('utf-16-le'), (), False))
                elif tipo == 0x03:                       # RPC
                    try:
                        self.enviar(self.rpc(datos))
                    except Exception as e:
                        self.enviar(error(str(e)) + hecho(0xFE, 0x02, 0xE0))
                elif tipo == 0x06:                       # attention
                    self.enviar(hecho(0xFD, 0x20))
                else:
                    self.enviar(error('Mensaje TDS %d no soportado por el sustituto' % tipo) + hecho(0xFD, 0x02))
        except (ConnectionError, OSError):
            pass


class Servidor(socketserver.ThreadingTCPServer):
    allow_reuse_address = True
    daemon_threads = True


if __name__ == '__main__':
    puerto = int(sys.argv[1]) if len(sys.argv) > 1 else 1433
    DB, TIPOS = abrir_base()
    with Servidor(('127.0.0.1', puerto), Sesion) as servidor:
        print('SQL Server stand-in (SQLite) ready on 127.0.0.1:%d' % puerto, flush=True)
        servidor.serve_forever()

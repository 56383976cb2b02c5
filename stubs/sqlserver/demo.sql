-- Demo data for the SQL Server stand-in (sqlserver.py), used only to run/test this program here.
-- The stand-in runs it after SIGIR/SIGIR.sql. The image stand-in has photos for these plates and dates.

INSERT INTO TiposDeUsuarios (Id, nombre) VALUES (1, 'Administrador'), (2, 'Supervisor'), (3, 'Operador'), (4, 'Cajero');

-- clave holds the program's own encoding of the password ("admin", "operador").
INSERT INTO usuarios (Id, nombres, usuario, clave, idTipoDeUsuarios, activo) VALUES
    (1, 'Administrador', 'admin', 'APqJs7k4UrE=', 1, 1),
    (2, 'Operador Uno', 'operador', 'HKFimmpsR1siPt9rmq8mHw==', 3, 1);

INSERT INTO Camaras (Id, nombre, tipo) VALUES (1, 'Entrada', 1), (2, 'Salida', 2);

INSERT INTO Categorias (Id, nombre, descripcion, orden, precio) VALUES
    (1, 'Automovil', 'Vehiculo liviano', 1, 2000),
    (2, 'Moto', 'Motocicleta', 2, 1000),
    (3, 'Camion', 'Vehiculo pesado', 3, 5000);

INSERT INTO Autorizaciones (placa, estado, cuenta_aperturas, cantidad_aperturas, fecha_inicial, fecha_final) VALUES
    ('ABC123', 1, 0, 10, '2026-01-01 00:00:00', '2026-12-31 23:59:59'),
    ('JKL987', 0, 2, 5, '2026-03-01 00:00:00', '2026-06-30 23:59:59');

-- estado 0: inside (last reading an entry), 1: outside, as Correcion sets it. carpeta is the creation date's photo folder.
INSERT INTO Placas (Id, placa, carpeta, estado, fecha_creacion, fecha_de_ingreso, cuenta_de_ingresos, fecha_de_salida, cuenta_de_salidas, IdCategoria) VALUES
    (1, 'ABC123', '20261214', 1, '2026-12-14 08:00:00', '2026-12-14 08:00:00', 1, '2026-12-14 17:45:00', 1, NULL),
    (2, 'XYZ789', '20261214', 0, '2026-12-14 09:30:00', '2026-12-14 09:30:00', 1, NULL, 0, NULL),
    (3, 'DEF456', '20261215', 1, '2026-12-15 10:05:00', '2026-12-15 10:05:00', 1, '2026-12-15 12:40:00', 1, 1),
    (4, 'GHK321', '20261215', 0, '2026-12-15 11:20:00', '2026-12-15 11:20:00', 1, NULL, 0, NULL);

INSERT INTO Movimientos (Id, IdPlacas, IdCamara, fecha_lectura, calidad, altura, resultados, procesado, usuarioProcesado, fechaProcesado) VALUES
    (1, 1, 1, '2026-12-14 08:00:00', 0.9134567891, 1.2345678912, '200-300-440-360', 1, 1, '2026-12-14 08:10:00'),
    (2, 1, 2, '2026-12-14 17:45:00', 0.8812345678, 1.1834567891, '210-290-450-350', NULL, NULL, NULL),
    (3, 2, 1, '2026-12-14 09:30:00', 0.7712345678, 1.4534567891, '180-280-420-340', NULL, NULL, NULL),
    (4, 3, 1, '2026-12-15 10:05:00', 0.9512345678, 1.3034567891, '220-310-460-370', NULL, NULL, NULL),
    (5, 3, 2, '2026-12-15 12:40:00', 0.9312345678, 1.2934567891, '200-300-440-360', 1, 1, '2026-12-15 12:45:00'),
    (6, 4, 1, '2026-12-15 11:20:00', 0.8912345678, 1.3334567891, '190-295-430-355', NULL, NULL, NULL);

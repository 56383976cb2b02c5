-- SIGIR database (SQL Server): the tables and columns the program reads and writes.

CREATE TABLE TiposDeUsuarios (
    Id INT PRIMARY KEY,
    nombre NVARCHAR(50)
);

CREATE TABLE usuarios (
    Id INT PRIMARY KEY,
    nombres NVARCHAR(100),
    usuario NVARCHAR(50),
    clave NVARCHAR(100),
    idTipoDeUsuarios INT,
    activo INT
);

-- tipo: 1 Ingreso, 2 Salida
CREATE TABLE Camaras (
    Id INT PRIMARY KEY,
    nombre NVARCHAR(50),
    tipo INT
);

CREATE TABLE Categorias (
    Id INT PRIMARY KEY,
    nombre NVARCHAR(50),
    descripcion NVARCHAR(200),
    orden INT,
    precio INT
);

CREATE TABLE Autorizaciones (
    Id INT IDENTITY(1,1) PRIMARY KEY,
    placa NVARCHAR(20),
    estado INT,
    cuenta_aperturas INT,
    cantidad_aperturas INT,
    fecha_inicial DATETIME,
    fecha_final DATETIME
);

CREATE TABLE Placas (
    Id BIGINT PRIMARY KEY,
    placa NVARCHAR(20),
    carpeta NVARCHAR(100),
    estado INT,
    fecha_creacion DATETIME,
    fecha_de_ingreso DATETIME,
    cuenta_de_ingresos INT,
    fecha_de_salida DATETIME,
    cuenta_de_salidas INT,
    IdCategoria INT NULL
);

CREATE TABLE Movimientos (
    Id BIGINT PRIMARY KEY,
    IdPlacas BIGINT,
    IdCamara INT,
    fecha_lectura DATETIME,
    calidad FLOAT,
    altura FLOAT,
    resultados NVARCHAR(50),
    procesado INT NULL,
    usuarioProcesado INT NULL,
    fechaProcesado DATETIME NULL
);

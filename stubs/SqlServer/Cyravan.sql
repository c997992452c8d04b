-- Stand-in for SQL Server: the point-of-sale (Cyravan) schema and a small demo restaurant.
-- The SQL Server stand-in runs this file on SQLite at each start, into a new database.
-- Declared types are SQL Server's: the stand-in sends them as the column types of each result.
-- The MD_ tables are not here: Funciones.Actualizacion creates them on the first page load.

CREATE TABLE Numeros (IdNumero int PRIMARY KEY, Descripcion varchar(50), Valor int);
CREATE TABLE SeguridadFunciones (IdFuncion int PRIMARY KEY, Descripcion varchar(100));
CREATE TABLE Perfiles (IdPerfil int PRIMARY KEY, Descripcion varchar(50));
CREATE TABLE SeguridadPerfil (IdPerfil int, IdFuncion int, Permitido bit);
CREATE TABLE SeguridadUsuario (IdEmpleado int, IdFuncion int, Permitido bit);
CREATE TABLE Empleados (IdEmpleado int PRIMARY KEY, Nombre varchar(50), Apellidos varchar(50), IdPerfil int, Inactivo bit, PassEncriptado varbinary(256));
CREATE VIEW vPermisos AS
  SELECT E.IdEmpleado, E.Nombre, E.Apellidos, SU.IdFuncion, SU.Permitido, E.Inactivo, E.PassEncriptado
  FROM Empleados E INNER JOIN SeguridadUsuario SU ON E.IdEmpleado = SU.IdEmpleado;

CREATE TABLE Parametros (IdParametro int PRIMARY KEY, Descripcion varchar(100), Valor varchar(250));
CREATE TABLE GrupoProductos (IdGrupo int PRIMARY KEY, CodigoGrupo varchar(10), NomGrupo varchar(50), Familia varchar(1),
  OrdenEnPantalla int, Color int, Inactivo bit, HoraInicial datetime, HoraFinal datetime, DiasActivos varchar(7));
CREATE TABLE Productos (IdProducto int PRIMARY KEY, CodigoProducto varchar(10), NomProducto varchar(50), IdGrupo int,
  Precio money, IVA float, EsPaquete bit, ElMasCaro bit, Inactivo bit, OrdenEnPantalla int, Color int);
CREATE TABLE GruposPaquete (IdGrupoPaquete int PRIMARY KEY, IdProducto int, NombreGrupoPaquete varchar(50), Minimo int, Maximo int);
CREATE TABLE ProductosGrupoPaquete (IdGrupoPaquete int, IdProducto int);
CREATE TABLE GruposModificadores (IdGrupoModificador int PRIMARY KEY, NombreGrupo varchar(50), Minimo int, Maximo int);
CREATE TABLE Modificadores (CodigoModificador varchar(10) PRIMARY KEY, IdGrupoModificador int, Descripcion varchar(50), Precio money);
CREATE TABLE ModificadoresProductos (IdProducto int, IdGrupoModificador int);
CREATE TABLE DescuentosPorHorario (IdDescuento int PRIMARY KEY, IdProducto int, Tipo int, Descuento float, Gratis int, EnLaCompra int,
  HoraInicial datetime, HoraFinal datetime, DiasActivos varchar(7));
CREATE TABLE Mesas (IdMesa int PRIMARY KEY, Mesa varchar(10), Personas int, IdEmpleado int, StatusMesa int, Clave varchar(10),
  Total money, IdPrecioEspecial int, IdCaja int);
CREATE TABLE MesasBloqueadas (IdMesa int);
CREATE TABLE Comandas (IdComanda INTEGER PRIMARY KEY AUTOINCREMENT, IdMesa int, NumComanda int, IdProducto int, Cantidad int,
  Precio money, Descuento money, Monto money, IVA money, IdEmpleado int, QueHizo int, AQueHora datetime,
  Modificadores varchar(250), CodigosModificadores varchar(250), Tiempo int, Persona int, IEPS money, EsPaquete bit, IdComandaPaquete int);
CREATE TABLE FPagos (IdFPago smallint PRIMARY KEY, Codigo varchar(10), NombreFPago varchar(50));
CREATE TABLE Pagos (IdPago INTEGER PRIMARY KEY AUTOINCREMENT, IdMesa int, IdFPago smallint, Monto money, Propina money, Fecha datetime,
  Cambio money, Comision money, Descuento money, Cortesia money, Banco varchar(50), Tarjeta varchar(20), Autorizacion varchar(20),
  Referencia varchar(10), Cancelado bit, Aplicado bit, IdCaja int);

-- Demo restaurant
INSERT INTO Numeros VALUES (2, 'Comandas', 100);
INSERT INTO SeguridadFunciones VALUES (1, 'Entrar a Cyravan');
INSERT INTO Perfiles VALUES (1, 'Administrador'), (2, 'Mesero');
-- Demo admin password: admin123 (profile 1, so it gets the 3000+ functions); the waiter's: mesero1.
INSERT INTO Empleados VALUES (1, 'Ana', 'López', 1, 0, EncryptByPassPhrase('PASSPHRASE_PLACEHOLDER', 'admin123')),
  (2, 'Luis', 'Pérez', 2, 0, EncryptByPassPhrase('PASSPHRASE_PLACEHOLDER', 'mesero1'));
INSERT INTO SeguridadUsuario VALUES (1, 1, 1), (2, 1, 1);

INSERT INTO Parametros VALUES (4, 'Inicio del servicio', '00:00'), (5, 'Fin del servicio', '23:59'),
  (400, 'Muestra la forma de pago', 'S'), (402, 'Token de MercadoPago', 'TEST-0000-DEMO'), (404, 'Forma de pago de MercadoPago', 'MP');

INSERT INTO GrupoProductos VALUES
  (1, 'ENT', 'Entradas', 'A', 1, NULL, 0, NULL, NULL, NULL),
  (2, 'PLA', 'Platos fuertes', 'A', 2, 16711680, 0, NULL, NULL, NULL),
  (3, 'BEB', 'Bebidas', 'B', 1, 255, 0, NULL, NULL, NULL),
  (4, 'DES', 'Desayunos', 'A', 3, NULL, 0, '2006-01-01 07:00:00', '2006-01-01 11:59:00', '1111100'),
  (5, 'PAQ', 'Paquetes', 'A', 4, NULL, 0, NULL, NULL, NULL),
  (6, 'POS', 'Postres de temporada', 'O', 5, NULL, 1, NULL, NULL, NULL),
  (7, 'ESP', 'Especiales', 'A', 6, NULL, 0, NULL, NULL, NULL);
INSERT INTO Productos VALUES
  (1, 'E01', 'Guacamole', 1, 85, 0.16, 0, 0, 0, 1, NULL),
  (2, 'E02', 'Nachos', 1, 95, 0.16, 0, 0, 0, 2, NULL),
  (3, 'P01', 'Tacos al pastor', 2, 120, 0.16, 0, 0, 0, 1, NULL),
  (4, 'P02', 'Enchiladas', 2, 110, 0.16, 0, 0, 0, 2, NULL),
  (5, 'B01', 'Agua de horchata', 3, 35, 0.16, 0, 0, 0, 1, NULL),
  (6, 'B02', 'Refresco', 3, 30, 0.16, 0, 0, 0, 2, NULL),
  (7, 'D01', 'Chilaquiles', 4, 90, 0.16, 0, 0, 0, 1, NULL),
  (8, 'Q01', 'Paquete comida', 5, 150, 0.16, 1, 1, 0, 1, NULL),
  (9, 'P03', 'Mole poblano', 2, 140, 0.16, 0, 0, 1, 3, NULL),
  (10, 'O01', 'Flan de rompope', 6, 45, 0.16, 0, 0, 0, 1, NULL);
INSERT INTO GruposPaquete VALUES (1, 8, 'Entrada', 1, 1), (2, 8, 'Plato fuerte', 1, 1);
INSERT INTO ProductosGrupoPaquete VALUES (1, 1), (1, 2), (2, 3), (2, 4);
INSERT INTO GruposModificadores VALUES (1, 'Salsa', 0, 0), (2, 'Extras', 0, 2);
INSERT INTO Modificadores VALUES ('S1', 1, 'Salsa verde', NULL), ('S2', 1, 'Salsa roja', 0),
  ('X1', 2, 'Queso extra', 15), ('X2', 2, 'Aguacate & chile', 20);
INSERT INTO ModificadoresProductos VALUES (3, 1), (3, 2);
-- One discount of each type, valid all day every day: 1 amount, 2 percent, 3 "x for y" (2x1).
INSERT INTO DescuentosPorHorario VALUES
  (1, 2, 1, 10, 0, 0, '2006-01-01 00:00:00', '2006-01-01 23:59:59', '1111111'),
  (2, 4, 2, 10, 0, 0, '2006-01-01 00:00:00', '2006-01-01 23:59:59', '1111111'),
  (3, 5, 3, 0, 1, 1, '2006-01-01 00:00:00', '2006-01-01 23:59:59', '1111111');

-- Tables: 1 to 3 open (3 is blocked, being edited at the POS), 4 closed. Keys: 1-K7Q2, 2-M3X9, 3-P4L6, 4-Z8W1.
INSERT INTO Mesas VALUES (1, '1', 2, 2, 1, 'K7Q2', 0, NULL, 1), (2, '2', 4, 2, 1, 'M3X9', 115, NULL, 1),
  (3, '3', 2, 2, 1, 'P4L6', 0, NULL, 1), (4, '4', 3, 2, 2, 'Z8W1', 0, NULL, 1);
INSERT INTO MesasBloqueadas VALUES (3);
INSERT INTO Comandas (IdMesa, NumComanda, IdProducto, Cantidad, Precio, Descuento, Monto, IVA, IdEmpleado, QueHizo, AQueHora,
  Modificadores, CodigosModificadores, Tiempo, Persona, IEPS, EsPaquete, IdComandaPaquete) VALUES
  (2, 99, 1, 1, 85, 0, 85, 12, 2, 0, '2006-01-01 13:00:00', '', '', 1, 1, 0, 0, 0),
  (2, 99, 6, 1, 30, 0, 30, 4, 2, 0, '2006-01-01 13:00:00', '', '', 1, 2, 0, 0, 0);
INSERT INTO FPagos VALUES (1, 'EF', 'Efectivo'), (2, 'TC', 'Tarjeta'), (5, 'MP', 'MercadoPago');
INSERT INTO Pagos (IdMesa, IdFPago, Monto, Propina, Fecha, Cambio, Comision, Descuento, Cortesia, Banco, Tarjeta, Autorizacion,
  Referencia, Cancelado, Aplicado, IdCaja) VALUES (2, 1, 50, 5, '2006-01-01 13:30:00', 0, 0, 0, 0, '', '', '', '', 0, 1, 1);

-- Schema and sample data of the ERP database that the stand-in serves: the tables and columns
-- the program reads, in SQLite's words.
CREATE TABLE SACONF (Descrip NVARCHAR(60), NroSerial NVARCHAR(30), Factor FLOAT);
CREATE TABLE VysorConfig (UrlWeb NVARCHAR(200));
CREATE TABLE SAPROD (CodProd NVARCHAR(15) PRIMARY KEY, Descrip NVARCHAR(60), Marca NVARCHAR(30), Refere NVARCHAR(15),
    Precio1 FLOAT, Precio2 FLOAT, Precio3 FLOAT, PrecioU FLOAT, PrecioU2 FLOAT, PrecioU3 FLOAT,
    EsEmpaque BIT, Existen FLOAT, ExUnidad FLOAT, CantEmpaq FLOAT, Unidad NVARCHAR(10), UndEmpaq NVARCHAR(10));
CREATE TABLE SACODBAR (CodProd NVARCHAR(15), CodAlte NVARCHAR(25));
CREATE TABLE SATAXPRD (CodProd NVARCHAR(15), CodTaxs NVARCHAR(5), Monto FLOAT, EsPorct BIT);
CREATE TABLE SAOFER (NumeroD NVARCHAR(10), FechaE DATETIME, FechaV DATETIME);
CREATE TABLE SAITEO (NumeroD NVARCHAR(10), NroUnico INTEGER, CodItem NVARCHAR(15), TipoOfe INTEGER, Medida INTEGER,
    Monto FLOAT, Desde FLOAT, Hasta FLOAT);

INSERT INTO SACONF VALUES ('COMERCIAL EJEMPLO, C.A.', 'ADME000000000000001', 40);
-- The licence service stand-in.
INSERT INTO VysorConfig VALUES ('http://127.0.0.1:18080/licencia');

-- A unit product with 16 % tax and a live offer, reached by an alternate barcode.
INSERT INTO SAPROD VALUES ('P001', 'Harina de maiz 1 kg', 'La Molienda', 'H001', 40, 38, 36, 1, 0.95, 0.9, 0, 120, 0, 1, 'UND', 'UND');
INSERT INTO SACODBAR VALUES ('P001', '7590000000017');
INSERT INTO SATAXPRD VALUES ('P001', 'IVA', 16, 1);
INSERT INTO SAOFER VALUES ('OF001', '2026-01-01 00:00:00', '2099-12-31 00:00:00');
INSERT INTO SAITEO VALUES ('OF001', 1, 'P001', 0, 1, 36, 6, 12);
-- An expired offer for the same product: GETDATE() keeps it out.
INSERT INTO SAOFER VALUES ('OF002', '2020-01-01 00:00:00', '2020-02-01 00:00:00');
INSERT INTO SAITEO VALUES ('OF002', 2, 'P001', 0, 1, 20, 1, 5);
-- A package of 12 with 16 % tax.
INSERT INTO SAPROD VALUES ('P002', 'Aceite 1 L caja x 12', 'Oleica', 'A002', 480, 460, 440, 24, 23, 22, 1, 3, 5, 12, 'UND', 'CAJA');
INSERT INTO SATAXPRD VALUES ('P002', 'IVA', 16, 1);
-- An exempt product.
INSERT INTO SAPROD VALUES ('P003', 'Arroz 1 kg', 'Del Llano', 'R003', 30, 29, 28, 0.75, 0.72, 0.7, 0, 80, 0, 1, 'UND', 'UND');
-- A weighed product, found by Refere, priced by the kilogram, with 16 % tax.
INSERT INTO SAPROD VALUES ('P004', 'Queso blanco', 'Lacteos', '123456', 200, 190, 180, 5, 4.75, 4.5, 0, 15, 0, 1, 'KG', 'KG');
INSERT INTO SATAXPRD VALUES ('P004', 'IVA', 16, 1);
-- Weighed products with no positive tax: one with a 0 % tax row, one with no tax row.
INSERT INTO SAPROD VALUES ('P005', 'Jamon ahumado', 'Lacteos', '234567', 100, 95, 90, 2.5, 2.4, 2.3, 0, 10, 0, 1, 'KG', 'KG');
INSERT INTO SATAXPRD VALUES ('P005', 'EX', 0, 1);
INSERT INTO SAPROD VALUES ('P006', 'Mortadela', 'Lacteos', '345678', 60, 58, 56, 1.5, 1.45, 1.4, 0, 8, 0, 1, 'KG', 'KG');

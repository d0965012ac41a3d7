-- Archivo del usuario (C:\Encendido Mimerel\cliente.dat): sus datos, su carrito y sus márgenes por familia.
-- ARNN, ARTOTAL, US_BENEF, FABEN1 y FAIVA son texto: el programa los escribe entre comillas, con el
-- formato de la cultura actual, y los vuelve a leer con Convert.
CREATE TABLE USUARIO (
    US_CODI TEXT,
    US_CUIT TEXT,
    US_MAIL TEXT,
    US_BENEF TEXT
);
CREATE TABLE Art_Pedidos (
    nº INTEGER PRIMARY KEY AUTOINCREMENT,
    ARTERC TEXT,
    ARMARC TEXT,
    ARDESC TEXT,
    ARNN TEXT,
    ARCANT INTEGER,
    ARTOTAL TEXT
);
CREATE VIEW PedidosRealizados AS
    SELECT nº, ARTERC AS Codigo, ARMARC AS Marca, ARDESC AS Descripcion, '' AS Observacion,
           ARNN AS PrecioUnidad, ARCANT AS Cantidad, ARTOTAL AS Total
    FROM Art_Pedidos;
CREATE TABLE FAMILIAS (
    FACODI INTEGER PRIMARY KEY,
    FADESC TEXT,
    FABEN1 TEXT,
    FAIVA TEXT
);

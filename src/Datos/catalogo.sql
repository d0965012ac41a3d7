-- Catálogo del proveedor (RutaBase de Config.ini): las tablas y columnas que lee y escribe el programa.
CREATE TABLE familias (
    facodi INTEGER PRIMARY KEY,
    fadesc TEXT
);
CREATE TABLE articulo (
    arterc TEXT,
    ardesc TEXT,
    armode TEXT,
    arobse TEXT,
    arubic1 TEXT,
    arflia INTEGER,
    arprov TEXT,
    aroo REAL,
    arpre0 REAL,
    ardd REAL,
    arpre1 REAL,
    arpre2 REAL,
    arpp DATETIME
);
CREATE TABLE clientes (
    clcodi INTEGER PRIMARY KEY,
    clrazo TEXT,
    clcuit INTEGER,
    clreca REAL
);
CREATE TABLE descuent (
    desclie INTEGER,
    desflia INTEGER,
    desdesc REAL
);

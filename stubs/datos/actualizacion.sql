-- El catálogo más nuevo que el servidor FTP ofrece como actualización (sample supplier data): se
-- aplica sobre muestra.sql.
UPDATE articulo SET aroo = aroo * 1.1, arpre0 = round(arpre0 * 1.1, 2), arpre1 = round(arpre1 * 1.1, 2), arpre2 = round(arpre2 * 1.1, 2), arpp = '2026-12-01 00:00:00';
INSERT INTO articulo VALUES ('BU-1004', 'BUJIA DOBLE ELECTRODO', 'PALIO 1.3', 'ROSCA 12MM', 'A-04', 10, 'NGK', 3100, 3100, 0, 3100, 4030, '2026-12-01 00:00:00');

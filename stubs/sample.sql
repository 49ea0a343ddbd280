-- Sample products to start on; each has a blank placeholder picture in IMAGENS/.
INSERT INTO produtos (id, codigo, descr, tipo) VALUES (1, '1001', 'Eletrocalha lisa 50x50mm', 'ELETROCALHAS');
INSERT INTO produtos (id, codigo, descr, tipo) VALUES (2, '1002', 'Perfilado liso 38x38mm', 'PERFILADOS');
INSERT INTO produtos (id, codigo, descr, tipo) VALUES (3, '1003', 'Curva horizontal 90 graus 50x50mm', 'ELETROCALHAS');

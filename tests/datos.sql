-- Datos de prueba: cédulas de los tres tipos del ejercicio actual (y una de 2020), con sus vehículos.
INSERT INTO cat_dependencia VALUES ('DEP01');
INSERT INTO cat_marca VALUES (1, 'NISSAN'), (2, 'FORD');
INSERT INTO cat_tipo VALUES (1, 'SEDAN'), (2, 'PICKUP');
INSERT INTO cat_personal (Id_Empleado, CveDep, Nombre, Apellido_Paterno, Activo) VALUES (7, 'DEP01', 'ANA', 'LOPEZ', 1);
INSERT INTO cat_titulares (Cve_Dep, Id_Titular, Nom_TitularDep) VALUES ('DEP01', 1, 'JUAN');
INSERT INTO Tbl_CedulaAlta (Id_Cedula, Cve_Dep, YearGenerado, NoCedula, Fecha_Mov, Status, Observaciones, Tipo) VALUES
 ('A-001', 'DEP01', strftime('%Y', 'now'), 1, '2026-01-10 00:00:00', 'S', NULL, 'A'),
 ('A-002', 'DEP01', strftime('%Y', 'now'), 2, '2026-01-11 00:00:00', 'S', NULL, 'A'),
 ('A-003', 'DEP01', strftime('%Y', 'now'), 3, '2026-01-12 00:00:00', 'P', 'Cédula procesada.', 'A'),
 ('A-004', 'DEP01', strftime('%Y', 'now'), 4, '2026-01-13 00:00:00', 'P', 'Cédula procesada.', 'A'),
 ('A-005', 'DEP01', strftime('%Y', 'now'), 5, '2026-01-14 00:00:00', 'E', NULL, 'A'),
 ('A''006', 'DEP01', strftime('%Y', 'now'), 6, '2026-01-15 00:00:00', 'P', 'Cédula procesada.', 'A'),
 ('A-020', 'DEP01', 2020, 20, '2020-03-01 00:00:00', 'S', NULL, 'A');
INSERT INTO Tbl_Vehiculos (Id_Cedula, No_Economico, Cve_Marca, Cve_Tipo, Modelo, Serie, Importe_Adq, Fecha_Alta, Fecha_Mov, TipMov) VALUES
 ('A-001', 'V-001', 1, 1, 2025, 'S1', 250000.5, '2026-01-10 00:00:00', '2026-01-10 00:00:00', 'A'),
 ('A-001', 'V-002', 2, 2, 2024, 'S2', 310000, '2026-01-10 00:00:00', '2026-01-10 00:00:00', 'A'),
 ('A-003', 'V-003', 1, 2, 2023, 'S3', 199000, '2026-01-12 00:00:00', '2026-01-12 00:00:00', 'A'),
 ('A-004', 'V-004', 2, 1, 2022, 'S4', 180000, '2026-01-13 00:00:00', '2026-01-13 00:00:00', 'A'),
 ('A-005', 'V-009', 1, 1, 2021, 'S9', 120000, '2026-01-14 00:00:00', '2026-01-14 00:00:00', 'A'),
 ('A-020', 'V-020', 1, 1, 2019, 'S20', 150000, '2020-03-01 00:00:00', '2020-03-01 00:00:00', 'A');
INSERT INTO Tbl_Resguardo (No_Economico, Id_Empleado, CveDep, Fecha_Resguardo, Km_Recibe, Status) VALUES
 ('V-001', 7, 'DEP01', '2026-01-15 00:00:00', 10, 'S'), ('V-009', 7, 'DEP01', '2026-01-15 00:00:00', 20, 'S');
INSERT INTO Tbl_CedulaBaja (Id_Cedula, Cve_Dep, YearGenerado, NoCedula, Fecha_Mov, Status, Tipo) VALUES
 ('B-001', 'DEP01', strftime('%Y', 'now'), 1, '2026-02-01 00:00:00', 'S', 'B'),
 ('B-002', 'DEP01', strftime('%Y', 'now'), 2, '2026-02-02 00:00:00', 'S', 'B'),
 ('B-003', 'DEP01', strftime('%Y', 'now'), 3, '2026-02-03 00:00:00', 'P', 'B'),
 ('B-004', 'DEP01', strftime('%Y', 'now'), 4, '2026-02-04 00:00:00', 'P', 'B');
INSERT INTO Tbl_RelacionBaja (No_Economico, Id_Cedula) VALUES ('V-001', 'B-001'), ('V-009', 'B-002'), ('V-003', 'B-003'), ('V-020', 'B-004');
INSERT INTO Tbl_CedulaTransferencia (Id_Cedula, Cve_Dep, YearGenerado, NoCedula, Fecha_Mov, Status, Tipo, CveDepReceptora) VALUES
 ('T-001', 'DEP01', strftime('%Y', 'now'), 1, '2026-03-01 00:00:00', 'S', 'T', 'DEP02'),
 ('T-002', 'DEP01', strftime('%Y', 'now'), 2, '2026-03-02 00:00:00', 'S', 'T', 'DEP02'),
 ('T-003', 'DEP01', strftime('%Y', 'now'), 3, '2026-03-03 00:00:00', 'P', 'T', 'DEP02'),
 ('T-004', 'DEP01', strftime('%Y', 'now'), 4, '2026-03-04 00:00:00', 'P', 'T', 'DEP03');
INSERT INTO Tbl_RelacionTransferencia (No_Economico, Id_Cedula) VALUES ('V-002', 'T-001'), ('V-009', 'T-002'), ('V-004', 'T-003'), ('V-020', 'T-004');
INSERT INTO Tbl_Firmas (Id_Cedula, Tipo, Emisor, Firma) VALUES ('A-003', 'A', 'AC', 'MIIB-firma-A-003'), ('A-004', 'A', 'AC', 'MIIB-firma-A-004'), ('A''006', 'A', 'AC', 'MIIB-firma-A''006');

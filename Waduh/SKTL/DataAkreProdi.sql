-- Table TabelAkreProdi of DataAkreProdi.accdb: Field1 the programme, Field2 its accreditation.
CREATE TABLE TabelAkreProdi (Field1 TEXT, Field2 TEXT);
INSERT INTO TabelAkreProdi VALUES ('Bimbingan dan Konseling', 'Unggul');
INSERT INTO TabelAkreProdi VALUES ('Administrasi Pendidikan', 'Baik Sekali');
INSERT INTO TabelAkreProdi VALUES ('Pendidikan Bahasa Inggris', 'Unggul');
INSERT INTO TabelAkreProdi VALUES ('Pendidikan Bahasa dan Sastra Indonesia', 'A
    (SK BAN-PT No. 1234/SK/BAN-PT/Akred/S/2020)');
INSERT INTO TabelAkreProdi VALUES ('Pendidikan Bahasa, Sastra Indonesia dan Daerah', 'Baik');
INSERT INTO TabelAkreProdi VALUES ('Pendidikan Matematika', 'Unggul');
INSERT INTO TabelAkreProdi VALUES ('Pendidikan Pancasila dan Kewarganegaraan', 'B
    (SK BAN-PT No. 5678/SK/BAN-PT/Akred/S/2019)');

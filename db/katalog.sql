-- The local MySQL catalogue database katalog that Conexiones.AbrirConexion2 opens, with the table
-- that Registros.insertdatos writes.
CREATE TABLE post (
id INT AUTO_INCREMENT PRIMARY KEY,
short_name VARCHAR(255) NULL,
name VARCHAR(255) NULL,
code VARCHAR(255) NULL,
description TEXT NULL,
image LONGTEXT NULL,
is_featured TINYINT(1) NULL,
is_public TINYINT(1) NULL,
created_at DATE NULL,
category_id INT NULL
);

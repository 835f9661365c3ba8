-- PridaVik's master database: the list of companies and where each one's database is
-- (Herramientas writes it), with the starter company.
CREATE TABLE Empresa (
empresa_id INT not null,
Nombre_empresa LONGTEXT null,
base_de_datos LONGTEXT null,
user_yes_no LONGTEXT null,
user_especifica LONGTEXT null,
icono_asociado INT null
);
INSERT INTO Empresa (empresa_id, Nombre_empresa, base_de_datos, user_yes_no, user_especifica, icono_asociado)
VALUES (1, 'EMPRESA DEMO', 'Virtual_LORVITOR_1', 'localhost', 'Integrated Security=True', 0);

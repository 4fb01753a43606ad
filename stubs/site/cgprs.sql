-- Stand-in for the club site's database (cgprs on the host db.example) that Controle's client import reads
-- (FrmClientes' Imp button): only the tables and columns the import reads, and a few people. The sign-up
-- dates are counted back from the day the setup runs (the import takes the last 600 days).
DROP DATABASE IF EXISTS cgprs;
CREATE DATABASE cgprs CHARACTER SET utf8;
USE cgprs;
CREATE TABLE loft_city (id INT PRIMARY KEY, name VARCHAR(100));
CREATE TABLE cgp_cadastro_com_bpl (id INT AUTO_INCREMENT PRIMARY KEY, name VARCHAR(100), email VARCHAR(100), cpf VARCHAR(20),
  phone VARCHAR(20), birthdate DATE, city INT, nickbpl VARCHAR(50), date DATETIME);
CREATE TABLE cgp_cadastro_sem_bpl (id INT AUTO_INCREMENT PRIMARY KEY, name VARCHAR(100), email VARCHAR(100), cpf VARCHAR(20),
  phone VARCHAR(20), birthdate DATE, city INT, nickbpl1 VARCHAR(50), date DATETIME);
INSERT INTO loft_city VALUES (1, 'Porto Alegre'), (2, 'Canoas');
INSERT INTO cgp_cadastro_com_bpl (name, email, cpf, phone, birthdate, city, nickbpl, date) VALUES
  ('Marcos Prado', 'marcos@site.com.br', '111.444.777-35', '51988880001', '1988-03-14', 1, 'marquinho', NOW() - INTERVAL 10 DAY),
  ('Paula Neves', 'paula@site.com.br', '123.456.789-00', '51988880002', '1991-07-02', 2, 'paulinha', NOW() - INTERVAL 20 DAY),
  ('Rui Costa', 'rui@site.com.br', '246.813.579-28', '51988880003', '1970-12-25', 1, 'ruizao', NOW() - INTERVAL 700 DAY);
INSERT INTO cgp_cadastro_sem_bpl (name, email, cpf, phone, birthdate, city, nickbpl1, date) VALUES
  ('Sara Lopes', 'sara@site.com.br', '52998224725', '51988880004', '1995-09-09', 2, 'sarinha', NOW() - INTERVAL 5 DAY),
  ('Marcos Prado', 'marcos@site.com.br', '111.444.777-35', '51988880001', '1988-03-14', 1, 'marquinho', NOW() - INTERVAL 3 DAY);

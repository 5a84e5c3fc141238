-- Schema of escuela_db, as the queries in src/Consulta.vb read it. No sample rows.
CREATE DATABASE IF NOT EXISTS escuela_db;
USE escuela_db;

CREATE TABLE IF NOT EXISTS personas (
    id INT AUTO_INCREMENT PRIMARY KEY,
    nombres VARCHAR(100) NOT NULL,
    paterno VARCHAR(100) NOT NULL,
    materno VARCHAR(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS alumnos (
    id INT AUTO_INCREMENT PRIMARY KEY,
    idpersona INT NOT NULL REFERENCES personas(id)
);

CREATE TABLE IF NOT EXISTS materias (
    id INT AUTO_INCREMENT PRIMARY KEY,
    nombre VARCHAR(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS clavegrupos (
    id INT AUTO_INCREMENT PRIMARY KEY,
    grupo VARCHAR(20) NOT NULL,
    idmateria INT NOT NULL REFERENCES materias(id)
);

CREATE TABLE IF NOT EXISTS grupos (
    idalumno INT NOT NULL REFERENCES alumnos(id),
    idgrupo INT NOT NULL REFERENCES clavegrupos(id),
    departamental INT
);

CREATE TABLE IF NOT EXISTS historial (
    idalumno INT NOT NULL REFERENCES alumnos(id),
    idmateria INT NOT NULL REFERENCES materias(id),
    idgrupo INT NOT NULL REFERENCES clavegrupos(id),
    departamental INT
);

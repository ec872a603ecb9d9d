-- The licence database ("gerencie") that the programs reach through g_strConexion1. Here it is served by the
-- SQL Server stand-in on this machine and always refuses: the table has no active row, and none may be added.
CREATE DATABASE IF NOT EXISTS gerencie;
USE gerencie;
CREATE TABLE IF NOT EXISTS licencias (
  id INT AUTO_INCREMENT PRIMARY KEY,
  cedula VARCHAR(30),
  nombre VARCHAR(200),
  activo VARCHAR(1)
);

-- La base de datos de una tienda nueva (036 ucConfiguraAcceso.CreaNuevaBaseDeDatos, en master):
-- la crea vacía y contesta "AVI7Master"; BaseDeDatos/iniciar.sh le carga después las tablas y los
-- procedimientos de BaseDeDatos/AVI7.
DROP PROCEDURE IF EXISTS sp_CreaNuevaBaseDeDatosAVI7;
DELIMITER //
CREATE PROCEDURE sp_CreaNuevaBaseDeDatosAVI7(IN pNombreBDD VARCHAR(128))
BEGIN
    SET @sql = CONCAT('CREATE DATABASE IF NOT EXISTS `', REPLACE(pNombreBDD, '`', ''), '`');
    PREPARE crea FROM @sql;
    EXECUTE crea;
    DEALLOCATE PREPARE crea;
    SELECT 'AVI7Master' AS Resultado;
END //
DELIMITER ;

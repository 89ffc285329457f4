-- Graba una estructura del generador de códigos: la agrega si pId es 0 (la descripción es la del nivel 1),
-- o la actualiza; Resultado = 'OK' o 'NOK' (042 clsMantEstructuras.RegistraConfiguracionEstructuraDeCodigo,
-- que manda tras la tabla de cada nivel el indicador de último nivel del siguiente).
DROP PROCEDURE IF EXISTS sp_RegistraConfiguracionCodigoProductoLocal;
DELIMITER //
CREATE PROCEDURE sp_RegistraConfiguracionCodigoProductoLocal(IN pId INT, IN pUso TEXT, IN pTdCN1 VARCHAR(1), IN pCdCN1 INT, IN pDscN1 VARCHAR(60),
    IN pTblN1 VARCHAR(30), IN pUNN2 BOOLEAN, IN pTdCN2 VARCHAR(1), IN pCdCN2 INT,
    IN pDscN2 VARCHAR(60), IN pTblN2 VARCHAR(30), IN pUNN3 BOOLEAN, IN pTdCN3 VARCHAR(1),
    IN pCdCN3 INT, IN pDscN3 VARCHAR(60), IN pTblN3 VARCHAR(30), IN pUNN4 BOOLEAN,
    IN pTdCN4 VARCHAR(1), IN pCdCN4 INT, IN pDscN4 VARCHAR(60), IN pTblN4 VARCHAR(30),
    IN pUNN5 BOOLEAN, IN pTdCN5 VARCHAR(1), IN pCdCN5 INT, IN pDscN5 VARCHAR(60),
    IN pTblN5 VARCHAR(30), IN pUNN6 BOOLEAN, IN pTdCN6 VARCHAR(1), IN pCdCN6 INT,
    IN pDscN6 VARCHAR(60), IN pTblN6 VARCHAR(30), IN pUsuario VARCHAR(30),
    IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF pId = 0 THEN
        INSERT INTO AVI015CNF (Descripcion, Uso, TipoDeCaracteresN1, CantidadDeCaracteresN1, DescripcionN1, UsarTablaN1, UltimoNivelN2,
                               TipoDeCaracteresN2, CantidadDeCaracteresN2, DescripcionN2, UsarTablaN2, UltimoNivelN3,
                               TipoDeCaracteresN3, CantidadDeCaracteresN3, DescripcionN3, UsarTablaN3, UltimoNivelN4,
                               TipoDeCaracteresN4, CantidadDeCaracteresN4, DescripcionN4, UsarTablaN4, UltimoNivelN5,
                               TipoDeCaracteresN5, CantidadDeCaracteresN5, DescripcionN5, UsarTablaN5, UltimoNivelN6,
                               TipoDeCaracteresN6, CantidadDeCaracteresN6, DescripcionN6, UsarTablaN6, Usuario,
                               FechaDeActualizacion)
        VALUES (IFNULL(pDscN1, ''), pUso, pTdCN1, pCdCN1, pDscN1, pTblN1, pUNN2, pTdCN2, pCdCN2, pDscN2, pTblN2, pUNN3, pTdCN3, pCdCN3,
                pDscN3, pTblN3, pUNN4, pTdCN4, pCdCN4, pDscN4, pTblN4, pUNN5, pTdCN5, pCdCN5, pDscN5, pTblN5,
                pUNN6, pTdCN6, pCdCN6, pDscN6, pTblN6, pUsuario, pFechaDeActualizacion);
    ELSE
        UPDATE AVI015CNF
           SET Uso = pUso, TipoDeCaracteresN1 = pTdCN1, CantidadDeCaracteresN1 = pCdCN1, DescripcionN1 = pDscN1,
               UsarTablaN1 = pTblN1, UltimoNivelN2 = pUNN2, TipoDeCaracteresN2 = pTdCN2,
               CantidadDeCaracteresN2 = pCdCN2, DescripcionN2 = pDscN2, UsarTablaN2 = pTblN2,
               UltimoNivelN3 = pUNN3, TipoDeCaracteresN3 = pTdCN3, CantidadDeCaracteresN3 = pCdCN3,
               DescripcionN3 = pDscN3, UsarTablaN3 = pTblN3, UltimoNivelN4 = pUNN4, TipoDeCaracteresN4 = pTdCN4,
               CantidadDeCaracteresN4 = pCdCN4, DescripcionN4 = pDscN4, UsarTablaN4 = pTblN4,
               UltimoNivelN5 = pUNN5, TipoDeCaracteresN5 = pTdCN5, CantidadDeCaracteresN5 = pCdCN5,
               DescripcionN5 = pDscN5, UsarTablaN5 = pTblN5, UltimoNivelN6 = pUNN6, TipoDeCaracteresN6 = pTdCN6,
               CantidadDeCaracteresN6 = pCdCN6, DescripcionN6 = pDscN6, UsarTablaN6 = pTblN6, Usuario = pUsuario,
               FechaDeActualizacion = pFechaDeActualizacion
         WHERE Id = pId;
    END IF;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;

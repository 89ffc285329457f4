-- Grupos de usuarios, sistema de puntos, autorización de precios, moneda, IVA y lista de precios del almacén (042 clsMantAlmacenes.RegrabarAlmacenParte3).
DROP PROCEDURE IF EXISTS sp_GrabarAlmacenParte3;
DELIMITER //
CREATE PROCEDURE sp_GrabarAlmacenParte3(IN pAlmacen INT, IN pGrupoDeUsuariosDeAdministracion INT, IN pGrupoDeUsuariosDeCajas INT, IN pManejarSistemaDePuntos BOOLEAN,
    IN pUnidadDeSistemaDePuntos DECIMAL(18,2), IN pEquivalenciaDeSistemaDePuntos DECIMAL(18,2), IN pUnidadDeSistemaDePuntos1 DECIMAL(18,2),
    IN pEquivalenciaDeSistemaDePuntos1 DECIMAL(18,2), IN pRequiereAutorizacionParaModificacionDePrecio BOOLEAN,
    IN pGrupoQueAutorizaModificacionDePrecio INT, IN pMonedaNacional VARCHAR(3), IN pMonedaNacionalNombre VARCHAR(100),
    IN pIVADeLaZona DECIMAL(9,2), IN pListaDePreciosAsignada INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN GET DIAGNOSTICS CONDITION 1 @e = MESSAGE_TEXT; SELECT 'NOK' AS Resultado, @e AS `Codigo de error`; END;
    UPDATE AVI002ALM SET GrupoDeUsuariosDeAdministracion = pGrupoDeUsuariosDeAdministracion, GrupoDeUsuariosDeCajas = pGrupoDeUsuariosDeCajas,
           ManejarSistemaDePuntos = pManejarSistemaDePuntos, UnidadDeSistemaDePuntos = pUnidadDeSistemaDePuntos,
           EquivalenciaDeSistemaDePuntos = pEquivalenciaDeSistemaDePuntos, UnidadDeSistemaDePuntos1 = pUnidadDeSistemaDePuntos1,
           EquivalenciaDeSistemaDePuntos1 = pEquivalenciaDeSistemaDePuntos1,
           RequiereAutorizacionParaModificacionDePrecio = pRequiereAutorizacionParaModificacionDePrecio,
           GrupoQueAutorizaModificacionDePrecio = pGrupoQueAutorizaModificacionDePrecio, MonedaNacional = pMonedaNacional,
           MonedaNacionalNombre = pMonedaNacionalNombre, IVADeLaZona = pIVADeLaZona, ListaDePreciosAsignada = pListaDePreciosAsignada
     WHERE Almacen = pAlmacen;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;

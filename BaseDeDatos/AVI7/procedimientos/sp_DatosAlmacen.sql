-- Datos de un almacén por su número (042 clsMantAlmacenes.ConsultaDatosAlmacen): sus columnas, y con los
-- nombres que lee el editor de almacenes (094 ucAlmacen.MoverDatosRSAlFormulario) las que allí se llaman de otro modo,
-- y las rutas de facturación con los que leen 059, 048 y 019 (impresión de notas de crédito).
DROP PROCEDURE IF EXISTS sp_DatosAlmacen;
DELIMITER //
CREATE PROCEDURE sp_DatosAlmacen(IN pAlmacen INT)
BEGIN
    SELECT a.*, CASE CHAR_LENGTH(REPLACE(IFNULL(RFC, ''), '-', '')) WHEN 12 THEN 'M' WHEN 13 THEN 'F' ELSE '' END AS PersonaFisicaOMoral,
           CodigoPostal AS `Codigo postal`, Telefono AS `Telefono uno`, TelefonoDos AS `Telefono dos`, PaginaWeb AS `Pagina web`,
           eMail1 AS `e-mail1`, eMail2 AS `e-mail2`, FechaDeInicio AS `Fecha de inicio`, ListaDePreciosAsignada AS `Lista de precios asignada`,
           ConsecutivoDeCotizaciones AS `Consecutivo de cotizaciones`, ConsecutivoDeVentas AS `Consecutivo de ventas`,
           ConsecutivoDePedidos AS `Consecutivo de pedidos`, ConsecutivoDeDevolucionesAProveedor AS `Consecutivo de devoluciones a proveedor`,
           ConsecutivoDeTraspasos AS `Consecutivo de traspasos`, ConsecutivoDeFacturas AS `Consecutivo de facturas`,
           LetraDeFacturas AS `Letra de facturas`, ConsecutivoDeNDC AS `Consecutivo de notas de credito`, LetraDeNDC AS `Letra de notas de credito`,
           ConsecutivoDeCDP AS `Consecutivo de complementos de pago`, LetraDeCDP AS `Letra de complementos de pago`,
           ConsecutivoDeTraslados AS `Consecutivo de Traslados`, LetraDeTraslados AS `Letra de Traslados`,
           ConsecutivoDeRetenciones AS `Consecutivo de Retenciones`, LetraDeRetenciones AS `Letra de Retenciones`,
           GrupoDeUsuariosDeAdministracion AS `Grupo de usuarios de administracion`, GrupoDeUsuariosDeCajas AS `Grupo de usuarios de cajas`,
           RequiereAutorizacionParaModificacionDePrecio AS `Requiere autorizacion para modificacion de precio`,
           GrupoQueAutorizaModificacionDePrecio AS `Grupo que autoriza modificacion de precio`,
           DescuentoAplicaSobreOtrasPromociones AS `Descuento aplica sobre otras promociones`,
           DescuentoAplicaTeniendoAdeudo AS `Descuento aplica teniendo adeudo`, DescuentoModificableEnLaVenta AS `Descuento modificable en la venta`,
           VigenciaDeCotizacionesEnDias AS `Vigencia de cotizaciones en dias`, ContrasenaParaBorradoEnCaja AS `Contraseña para borrado en caja`,
           IFNULL(MetodoDeInventario, 0) AS `Metodo de inventario`,
           RutaDeUtilerias AS `Ruta de utilerias`, RutaDePDF AS `Ruta archivo de facturas PDF`,
           RutaDeXML AS `Ruta archivo de facturas XML`, RutaDeLOGS AS `Ruta archivos log`
      FROM AVI002ALM a WHERE Almacen = pAlmacen;
END //
DELIMITER ;

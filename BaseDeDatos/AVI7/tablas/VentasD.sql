-- Ventas, renglones (042 clsMantOpCaja: sp_ConsecutivoVentaDetalle agrega el producto a la venta,
-- sp_RegrabarVentaDetalle le graba cantidad y precio; Importe es cantidad por precio con su
-- descuento; Costo el de lo vendido). Lo leen los reportes de ventas, el visor 051 y 077, 103 y 010.
-- ProductoSobrePedido: vendido sobre pedido, lo que 016 pide al proveedor (sp_DatosVentaDetallePSP).
CREATE TABLE IF NOT EXISTS VentasD (
    IdVentaD              INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdVentaE              INT NOT NULL,
    Producto              VARCHAR(30) NOT NULL,
    Descripcion           VARCHAR(250) NOT NULL,
    Cantidad              DECIMAL(18,4) NOT NULL,
    Precio                DECIMAL(18,4) NOT NULL,
    Importe               DECIMAL(18,4) NOT NULL,
    Moneda                VARCHAR(3) NULL,
    TipoCambio            DECIMAL(18,6) NOT NULL DEFAULT 1,
    PrecioMN              DECIMAL(18,4) NOT NULL DEFAULT 0,
    ImporteMN             DECIMAL(18,4) NOT NULL DEFAULT 0,
    PorcentajeDeDescuento DECIMAL(9,4) NOT NULL DEFAULT 0,
    ListaDePrecios        INT NOT NULL DEFAULT 0,
    NumeroDeSerie         VARCHAR(60) NULL,
    IdCompraE             INT NULL,
    IdCompraD             INT NULL,
    Costo                 DECIMAL(18,4) NULL,
    ProductoSobrePedido   BOOLEAN NOT NULL DEFAULT FALSE
);

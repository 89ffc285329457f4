-- Los clientes con los nombres de su país, estado y municipio, como los lista 096 ucClientes
-- (042 clsAccesarBdD.ProcesarCatalogo).
CREATE OR REPLACE VIEW vwClientesDatosCompletos AS
SELECT Cliente, Nombre, Calle, NoExterior AS noExterior, NoInterior AS noInterior, RFC,
       Pais AS NombrePais, Estado AS NombreEstado, Municipio AS NombreMunicipio,
       Colonia AS NombreColonia, Localidad AS NombreLocalidad, CodigoPostal, Referencia, Telefono,
       Movil, `e-mail1`, `e-mail2`, `Limite de credito`, `Lista de precios asignada`, Activo,
       UsoCFDI, ClaveRegimenFiscal, Usuario, `Fecha de actualizacion`
  FROM AVI023CLI;

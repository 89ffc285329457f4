Namespace Global.clsRenmeno
    ''' <summary>
    ''' The sections of the retailer's addenda (Renmeno) that ucMiveRa fills through ArmarAddenda,
    ''' saves and hands to clsMiveRa.GenerarMiveRa: each field is an attribute of its element in the
    ''' addenda's XML, the arrays hold one value per article line or per tax.
    ''' </summary>
    Public Class Renmeno
        Public Class Factura
            Public version, tipoDocumento, folio, fecha, ordenCompra, referencia1, referencia2 As String

            Public Class Moneda
                Public tipoMoneda, tipoCambio, importeConLetra As String
            End Class

            Public Class Proveedor
                Public codigo As String
            End Class

            Public Class Entrega
                Public plantaEntrega, calle, noExterior, noInterior, codigoPostal As String
            End Class

            Public Class Detalles
                Public Class Detalle
                    Public noLineaArticulo(), codigoArticulo(), descripcion(), unidad(), cantidad(), precioSinIVA(), precioConIVA(), importeSinIVA(), importeConIVA() As String
                End Class
            End Class

            Public Class Descuentos
                Public tipo, descripcion, importe As String
            End Class

            Public Class Subtotal
                Public importe As String
            End Class

            Public Class Traslados
                Public Class Traslado
                    Public tipo(), tasa(), importe() As String
                End Class
            End Class

            Public Class Retenciones
                Public Class Retencion
                    Public tipo(), tasa(), importe() As String
                End Class
            End Class

            Public Class Total
                Public importe As String
            End Class
        End Class
    End Class
End Namespace

''' <summary>
''' Declares data holders, with no methods, for a CFDI 4.0 comprobante, its digital stamp, a
''' cancellation request and the payment-receipt complement 2.0. Nested Structure declarations only
''' define types, so an outer value carries none of them as fields, and callers declare values such
''' as Comprobante4_0.Emisor4_0 separately. Repeated elements use one unsized array per attribute
''' plus a Secuencia array. These arrays start as Nothing, need ReDim before indexing, and nothing
''' here keeps their lengths equal.
''' </summary>
Public Module mdlCFDI4_0
#Region "Propiedades Comprobante 4.0"
    ''' <summary>
    ''' It has no As clause, so the field is typed Object even though it holds the text "4.0"; it
    ''' sits beside the structure, apart from the Version field inside it.
    ''' </summary>
    Public v40_Version = "4.0"
    Public Structure Comprobante4_0
        ''' <summary>
        ''' Inside a Structure, Dim declares Public fields; all nine names share one As clause, so
        ''' Fecha is a String too and the date is kept as text.
        ''' </summary>
        Dim Version, Serie, Folio, Fecha, Sello, FormaDePago, NoCertificado, Certificado, CondicionesDePago As String
        Dim SubTotal, Descuento As Double
        Dim Moneda As String
        ''' <summary>
        ''' Like SubTotal and Descuento, these amounts are binary floating-point Double values.
        ''' </summary>
        Dim TipoCambio, Total As Double
        Dim ImporteEnLEtra, TipoDeComprobante, Exportacion, MetodoPago, LugarExpedicion, Confirmacion As String
        ''' <summary>
        ''' TipoDeRelacion lives in Relacionados4_0, while the related UUIDs sit in one array of the
        ''' separately declared nested type Relacionado4_0.
        ''' </summary>
        Structure Relacionados4_0
            Dim TipoDeRelacion As String
            Structure Relacionado4_0
                Dim UUID() As String
            End Structure
        End Structure
        Structure Emisor4_0
            Dim Numero As Integer
            Dim Rfc, Nombre, RegimenFiscal, FacAtrAdquiriente As String
        End Structure
        Structure Receptor4_0
            Dim Numero As Integer
            Dim Rfc, Nombre, DomicilioFiscalReceptor, ResidenciaFiscal, NumRegIdTrib, RegimenFiscalReceptor, UsoCFDI As String
        End Structure
        Structure Conceptos4_0
            ''' <summary>
            ''' Each attribute is its own array next to Secuencia; the type neither ties Cantidad(i)
            ''' to Importe(i) nor forces equal lengths, so the code that fills them must keep that
            ''' alignment.
            ''' </summary>
            Structure Concepto4_0
                Dim Secuencia() As Integer
                Dim ClaveProdServ() As String
                Dim NoIdentificacion() As String
                Dim Cantidad() As Double
                Dim ClaveUnidad() As String
                Dim Unidad() As String
                Dim Descripcion() As String
                Dim ValorUnitario() As Double
                Dim Importe() As Double
                Dim Descuento() As Double
                Dim ObjetoImp() As String

                Structure ACuentaTerceros4_0
                    Dim Secuencia() As Integer
                    Dim RfcACuentaTerceros() As String
                    Dim NombreACuentaTerceros() As String
                    Dim RegimenFiscalACuentaTerceros() As String
                    Dim DomicilioFiscalACuentaTerceros() As String
                End Structure
                Structure InformacionAduanera4_0
                    Dim Secuencia() As Integer
                    Dim NumeroPedimento() As String
                End Structure
                Structure CuentaPredial4_0
                    Dim Secuencia() As Integer
                    Dim Numero() As String
                End Structure
                Structure ComplementoConcepto4_0
                    Dim Secuencia() As Integer
                    Dim ComplementoConcepto() As String
                End Structure
                ''' <summary>
                ''' Parte4_0 nests its own InformacionAduanera4_0, which is a different type from
                ''' the one declared directly in Concepto4_0 even though the fields match; the
                ''' qualified path decides which type a variable gets.
                ''' </summary>
                Structure Parte4_0
                    Dim Secuencia() As Integer
                    Dim ClaveProdServ() As String
                    Dim NoIdentificacion() As String
                    Dim Cantidad() As Double
                    Dim Unidad() As String
                    Dim Descripcion() As String
                    Dim ValorUnitario() As Double
                    Dim Importe() As Double
                    Structure InformacionAduanera4_0
                        Dim Secuencia() As Integer
                        Dim NumeroPedimento() As String
                    End Structure
                End Structure
                ''' <summary>
                ''' These are per-concept taxes; Traslado4_0 and Retencion4_0 have the same fields,
                ''' with TasaOCuota as a String and Base and Importe as Double.
                ''' </summary>
                Structure Impuestos4_0
                    Structure Traslados4_0
                        Structure Traslado4_0
                            Dim Secuencia() As Integer
                            Dim [Base]() As Double
                            Dim Impuesto(), TipoFactor(), TasaOCuota() As String
                            Dim Importe() As Double
                            Dim ClaveImpuesto() As String
                            Dim Porcentaje() As Integer
                        End Structure
                    End Structure

                    Structure Retenciones4_0
                        Structure Retencion4_0
                            Dim Secuencia() As Integer
                            Dim [Base]() As Double
                            Dim Impuesto(), TipoFactor(), TasaOCuota() As String
                            Dim Importe() As Double
                            Dim ClaveImpuesto() As String
                            Dim Porcentaje() As Integer
                        End Structure
                    End Structure
                End Structure
            End Structure
        End Structure
        ''' <summary>
        ''' These are document-level taxes, a type distinct from the Impuestos4_0 inside
        ''' Concepto4_0. Its Retencion4_0 keeps only Secuencia, Impuesto and Importe, and its
        ''' Traslado4_0 lacks ClaveImpuesto and Porcentaje; nothing here computes the two totals.
        ''' </summary>
        Structure Impuestos4_0
            Dim TotalImpuestosRetenidos As Double
            Dim TotalImpuestosTrasladados As Double
            Structure Retenciones4_0
                Structure Retencion4_0
                    Dim Secuencia() As Integer
                    Dim Impuesto() As String
                    Dim Importe() As Double
                End Structure
            End Structure
            Structure Traslados4_0
                Structure Traslado4_0
                    Dim Secuencia() As Integer
                    Dim [Base]() As Double
                    Dim Impuesto(), TipoFactor(), TasaOCuota() As String
                    Dim Importe() As Double
                End Structure
            End Structure
        End Structure
        Structure InformacionGlobal4_0
            Dim Periodicidad, Meses As String
            Dim Año As Integer
        End Structure
        ''' <summary>
        ''' Addenda4_0 declares no members.
        ''' </summary>
        Class Addenda4_0
        End Class

    End Structure
#End Region

#Region "Propiedades Timbre Fiscal Digital 4.0"
    Public Structure TimbreFiscalDigital4_0
        Dim Version, UUID, FechaTimbrado, RfcProvCertif, Leyenda, SelloCFD, NoCertificadoSAT, SelloSAT As String
        Dim CodigoQR As Byte
        Dim CadenaOriginal As String
    End Structure
#End Region

    Public Structure Cancelacion4_0
        Dim RfcEmisor As String
        Dim Fecha As String
        ''' <summary>
        ''' UUID, Motivo and FolioSustitucion are separate arrays; lining up their indexes is left
        ''' to the caller.
        ''' </summary>
        Structure Folios4_0
            Structure Folio4_0
                Dim UUID() As String
                Dim Motivo() As String
                Dim FolioSustitucion() As String
            End Structure
        End Structure
    End Structure

#Region "Complemento Recepcion De Pagos V2.0"
    ''' <summary>
    ''' Like v40_Version, it has no As clause, so it is typed Object.
    ''' </summary>
    Public cV40_Version = "2.0"
    Public Structure ComplementoRecepcionDePagos20
        ''' <summary>
        ''' This structure also nests a Retenciones layout with its own Emisor and Receptor types.
        ''' They stay distinct through qualification, so
        ''' ComplementoRecepcionDePagos20.Retenciones.Emisor is not Comprobante4_0.Emisor4_0.
        ''' </summary>
        Structure Retenciones
            Dim Version As String
            Dim FolioInt, Sello, NoCertificado, Certificado, FechaExp, LugarExpRetenc, CveRetenc, DescRetenc As String
            Structure CfdiRetenRelacionados
                Dim TipoRelacion, UUID As String
            End Structure
            Structure Emisor
                Dim RfcE, NomDenRazSocE, RegimenFiscalE As String
            End Structure
            ''' <summary>
            ''' Extranjero, Nacional, Periodo and Totales are all declared inside Receptor, so they
            ''' are referenced as Retenciones.Receptor.Periodo and so on.
            ''' </summary>
            Structure Receptor
                Dim NacionalidadR As String
                Structure Extranjero
                    Dim NumRegIdTribR As String
                    Dim NomDenRazSocR As String
                End Structure
                Structure Nacional
                    Dim RfcR, NomDenRazSocR, CurpR, DomicilioFiscarR As String
                End Structure
                Structure Periodo
                    Dim MesIni, MesFin, Ejercicio As String
                End Structure
                Structure Totales
                    ''' <summary>
                    ''' ImpRetenidos holds scalar BaseRet, ImpuestoRet and MontoRet, so one value
                    ''' holds just one retained tax.
                    ''' </summary>
                    Dim MontoTotOperacion, MontoTotGrav, MontoTotExent, MontoTotRet, UtilidadBimestral, ISRCorrespondiente As Double
                    Structure ImpRetenidos
                        Dim BaseRet, ImpuestoRet, MontoRet As Double
                        Dim TipoPagoRet As String
                    End Structure
                End Structure
            End Structure
        End Structure

        Structure Pagos
            Dim Version As String
            ''' <summary>
            ''' Pago follows the parallel-array pattern, with each array Nothing until it is sized;
            ''' FechaPago stays a String.
            ''' </summary>
            Structure Pago
                Dim Secuencia() As Integer
                Dim FechaPago() As String
                Dim FormaDePagoP() As String
                Dim MonedaP() As String
                Dim TipoCambioP() As Double
                Dim Monto() As Double
                Dim NumOperacion() As String
                Dim RfcEmisorCtaOrd() As String
                Dim NomBancoOrdExt() As String
                Dim CtaOrdenante() As String
                Dim RfcEmisorCtaBen() As String
                Dim CtaBeneficiario() As String
                Dim TipoCadPago() As String
                Dim CertPago() As String
                Dim CadPago() As String
                Dim SelloPago() As String
                ''' <summary>
                ''' DoctoRelacionado is a type, not a field of Pago, and its arrays carry no link to
                ''' a Pago index beyond what the caller keeps.
                ''' </summary>
                Structure DoctoRelacionado
                    Dim Secuencia() As Integer
                    Dim IdDocumento() As String
                    Dim Serie() As String
                    Dim Folio() As String
                    Dim MonedaDR() As String
                    Dim EquivalenciaDR() As Double
                    Dim NumParcialidad() As Integer
                    Dim ImpSaldAnt() As Double
                    Dim ImpPagado() As Double
                    Dim ImpSaldoInsoluto() As Double
                    Dim ObjetoImpDR() As String
                    Structure ImpuestosDR
                        Structure TrasladosDR
                            Structure TrasladoDR
                                Dim Secuencia() As Integer
                                Dim BaseDR() As Double
                                Dim ImpuestoDR() As String
                                Dim TipoFactorDR() As String
                                Dim TasaOCuotaDR() As String
                                Dim ImporteDR() As Double
                                Dim ClaveImpuestoDR() As String
                                Dim PorcentajeDR() As Integer
                            End Structure
                        End Structure
                        Structure RetencionesDR
                            Structure RetencionDR
                                Dim Secuencia() As Integer
                                Dim BaseDR() As Double
                                Dim ImpuestoDR() As String
                                Dim TipoFactorDR() As String
                                Dim TasaOCuotaDR() As String
                                Dim ImporteDR() As Double
                                Dim ClaveImpuestoDR() As String
                                Dim PorcentajeDR() As Integer
                            End Structure
                        End Structure
                    End Structure
                End Structure
                ''' <summary>
                ''' Payment-level taxes name their sequence field SecuenciaP instead of Secuencia,
                ''' so code written for the DR types needs renaming to work here.
                ''' </summary>
                Structure ImpuestosP
                    Structure TrasladosP
                        Structure TrasladoP
                            Dim SecuenciaP() As Integer
                            Dim BaseP() As Double
                            Dim ImpuestoP() As String
                            Dim TipoFactorP() As String
                            Dim TasaOCuotaP() As String
                            Dim ImporteP() As Double
                            Dim ClaveImpuestoP() As String
                            Dim PorcentajeP() As Integer
                        End Structure
                    End Structure
                    Structure RetencionesP
                        Structure RetencionP
                            Dim SecuenciaP() As Integer
                            Dim ImpuestoP() As String
                            Dim ImporteP() As Double
                            Dim ClaveImpuestoP() As String
                            Dim PorcentajeP() As Integer
                        End Structure
                    End Structure
                End Structure
            End Structure
            ''' <summary>
            ''' There is one Double per tax kind and IVA rate (16, 8, 0 and exento) plus
            ''' MontoTotalPagos; any other rate has no field, and nothing here sums these from the
            ''' Pago arrays.
            ''' </summary>
            Structure Totales
                Dim TotalRetencionesIVA As Double
                Dim TotalRetencionesISR As Double
                Dim TotalRetencionesIEPS As Double
                Dim TotalTrasladosBaseIVA16 As Double
                Dim TotalTrasladosImpuestoIVA16 As Double
                Dim TotalTrasladosBaseIVA8 As Double
                Dim TotalTrasladosImpuestoIVA8 As Double
                Dim TotalTrasladosBaseIVA0 As Double
                Dim TotalTrasladosImpuestoIVA0 As Double
                Dim TotalTrasladosBaseIVAExento As Double
                Dim MontoTotalPagos As Double
            End Structure
        End Structure
    End Structure
#End Region

End Module

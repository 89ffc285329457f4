''' <summary>
''' Written from its caller (065 EnviarNDCAlServidor): the PDF and XML of a stamped credit note,
''' stored with the note's key (IdFacturaE) when Actualizar is set to True.
''' </summary>
Public Class clsLevantaNDCPDFyXML
    Inherits clsLevantaPDFyXML

    Protected Overrides ReadOnly Property Procedimiento As String
        Get
            Return "sp_LevantaNDCPDFyXML"
        End Get
    End Property

End Class

Namespace My.Resources
    ''' <summary>The part's resources (My Project/Resources.resx): the entries its code reads.</summary>
    Friend Module Resources
        Private ReadOnly Gestor As New Global.System.Resources.ResourceManager("ralleDex.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property sinimagen() As Global.System.Drawing.Bitmap
            Get
                Return CType(Gestor.GetObject("sinimagen"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

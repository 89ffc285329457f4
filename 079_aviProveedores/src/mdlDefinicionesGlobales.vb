''' <summary>
''' Shares one DataSet of catalogue tables among the namespace's forms.
''' </summary>
Module mdlDefinicionesGlobales

    Public pDGyCP As DataSet = Nothing

End Module

' Scales a bitmap by a single factor and saves it as a JPEG at the given compression level to
' temp.jpg next to the executable. It then reloads that file, so the returned PictureBox shows the
' image as it was compressed, rotated a quarter turn if Rotar is set. DetalleDestino receives the
' scaled width and height and the saved file's byte count. Each call overwrites the same temp.jpg.
Imports System.Drawing.Imaging
Imports System.IO

Public Class clsObtenerResultado

    Public Function OptimizarImagen(ByVal SourceToImage As Bitmap, ByVal Compresion As Integer, _
                                    ByVal Ancho As Integer, ByVal Alto As Integer, ByVal Rotar As Boolean, _
                                    ByRef DetalleDestino As String) As PictureBox
        Dim myPhoto As New PictureBox

        ' By default the width is fitted to Ancho. A portrait source switches to fitting the
        ' height to Alto, and nothing clears that flag later, so every portrait source is fitted
        ' to Alto, e.g. 100x200 with Alto 400 gives factor 2 and a 200x400 result.
        Dim PorDimensionar As Boolean = True
        Dim PorDimensionarV As Boolean = False
        If SourceToImage.Height > SourceToImage.Width Then
            PorDimensionar = False
            PorDimensionarV = True
        End If
        ' A landscape source narrower than Ancho is never widened. It is shrunk to Alto only when
        ' it is taller than Alto; otherwise the factor stays 1 and the size is kept.
        If SourceToImage.Width < Ancho Then
            PorDimensionar = False
            If SourceToImage.Height > Alto Then
                PorDimensionarV = True
            End If
        End If

        Dim CoeficienteDimension As Single = 1
        If SourceToImage.Width > 0 Then
            If PorDimensionar Then
                CoeficienteDimension = (Ancho / SourceToImage.Width)
            End If
        End If
        If SourceToImage.Height > 0 Then
            If PorDimensionarV Then
                CoeficienteDimension = (Alto / SourceToImage.Height)
            End If
        End If

        Dim TargetToScale As New Bitmap(CInt(SourceToImage.Width * CoeficienteDimension), CInt(SourceToImage.Height * CoeficienteDimension))
        Dim thumbGraph As Graphics = Nothing
        Try
        thumbGraph = Graphics.FromImage(TargetToScale)

        thumbGraph.DrawImage(SourceToImage, 0, 0, TargetToScale.Width, TargetToScale.Height)
        Try
            ImageManipulation.SaveJPGWithCompressionSetting(TargetToScale, _
                                                            Application.StartupPath & "\temp.jpg", Compresion)
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DetalleDestino = ""
            Return myPhoto
        End Try
        myPhoto.SizeMode = PictureBoxSizeMode.CenterImage
        ' The compressed file is drawn into a separate bitmap so that disposing imgO releases
        ' temp.jpg, since a Bitmap loaded from a file keeps that file locked.
        Dim imgO As New Bitmap(Application.StartupPath & "\temp.jpg")

        Dim imgD As New Bitmap(imgO.Width, imgO.Height)
        Dim GraphDestino As Graphics = Graphics.FromImage(imgD)
        GraphDestino.DrawImage(imgO, 0, 0, imgD.Width, imgD.Height)

        If Rotar Then
            imgD.RotateFlip(RotateFlipType.Rotate270FlipNone)
        End If
        myPhoto.Image = imgD
        GraphDestino.Dispose()
        imgO.Dispose()
        Dim FOResultado As New FileInfo(Application.StartupPath & "\temp.jpg")
        DetalleDestino = ""
        DetalleDestino = "Ancho=" & TargetToScale.Width & " px"
        DetalleDestino &= " - Alto=" & TargetToScale.Height & " px"
        DetalleDestino &= vbCrLf & "(" & FOResultado.Length & " bytes)"

        Return myPhoto
        Finally
            If thumbGraph IsNot Nothing Then thumbGraph.Dispose()
            TargetToScale.Dispose()
        End Try
    End Function

End Class

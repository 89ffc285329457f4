''' <summary>
''' Code-behind for the two trees built in the designer. Double-clicking a node turns its Tag into a
''' Video value for a new clsVideoTutorial and then calls VideoTutorial on it. A node whose Tag is
''' Nothing gets the "no video" message instead.
''' </summary>
Public Class frmVTIndice
    ''' <summary>
    ''' Shared by both trees. The MouseDown handler of both trees writes it, and the Before handlers
    ''' of both trees read it. It is True while the latest press in either tree was the second click
    ''' of a double-click.
    ''' </summary>
    Dim IsDoubleClick As Boolean = False
#Region "Menu Context Cancels doble click expand"
    ''' <summary>
    ''' A TreeView toggles a node when it is double-clicked. Cancelling that here keeps the tree as
    ''' fully expanded as Load left it while the user double-clicks to pick a video. Only Action
    ''' Collapse is blocked, so collapses raised another way still happen.
    ''' </summary>
    Private Sub tvIndiceMenu_BeforeCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvIndiceMenu.BeforeCollapse, tvIndiceTema.BeforeCollapse
        If (IsDoubleClick) And (e.Action = TreeViewAction.Collapse) Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the collapse handler for the expand half of the double-click toggle.
    ''' </summary>
    Private Sub tvIndiceMenu_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvIndiceMenu.BeforeExpand, tvIndiceTema.BeforeExpand
        If (IsDoubleClick) And (e.Action = TreeViewAction.Expand) Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' e.Clicks is 2 on the second press of a double-click. The Before handlers depend on this flag
    ''' being set before the toggle is raised. Any single press resets the flag to False, so later
    ''' expansion by other means is not blocked.
    ''' </summary>
    Private Sub tvIndiceMenu_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvIndiceMenu.MouseDown, tvIndiceTema.MouseDown
        If e.Clicks > 1 Then
            IsDoubleClick = True
        Else
            IsDoubleClick = False
        End If
    End Sub
    ''' <summary>
    ''' In the designer, only the yellow bold nodes get a Tag, and those are the ones the status
    ''' strip labels "Con video tutorial". Every other node falls through to the MsgBox.
    ''' </summary>
    Private Sub tvIndiceMenu_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvIndiceMenu.NodeMouseDoubleClick
        If Not IsNothing(e.Node.Tag) Then
            ' Any exception from creating the object through VideoTutorial is caught and dropped,
            ' so the user then sees nothing at all.
            Try
                Dim objVideoTutorial As New clsVideoTutorial.clsVideoTutorial
                ' Tag is an Object and is compared here with String cases. A node plays a video
                ' only if its designer Tag and a Case below have exactly the same text. So adding
                ' a video needs both edits.
                Select Case e.Node.Tag
                    Case "AVI7Presentacion"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=cJlzoOWfte4"
                    Case "AVI7AlmacenajeNZA"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=_A4Pc1FTgo0"
                    Case "AVI7CRUDAlmacenes"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=ubswgZFcis0"
                    Case "AVI7CRUDNaves"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=qGhDTfTojUw"
                    Case "AVI7CRUDZonas"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=QYuBuCG-7dA"
                    Case "AVI7CRUDAnaqueles"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=elYkFK8Ovxg"
                    Case "AVI7ConsTiposDeDocumento"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=GMunxPpEySk"
                    Case "AVI7DistribucionInterna"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=0grFbzYyT4c"
                    Case "AVI7CRUDDepartamentos"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=B_njx1GvrXE"
                    Case "AVI7CRUDFamilias"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=sM1lYu7Yir0"
                    Case "AVI7CRUDMarcas"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=0Unen1p8Kus"
                    Case "AVI7CRUDPresentaciones"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=zGumlf0pcjQ"
                    Case "AVI7CRUDMermas"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=d1xMWdR0U7A"
                    Case "AVI7CajasMLCC"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=YhuAWV-IHro"
                    Case "AVI7CRUDMembretes"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=1S-fGcwz434"
                    Case "AVI7CRUDLeyendas"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=JHdTniGqtTA"
                    Case "AVI7CRUDCotizadores"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=YL7NPtZTOtM"
                    Case "AVI7CRUDCajas"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=oD47v4GfEl8"
                    Case "AVI7CRUDPoliticas"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=G2_O9i5CJpg"
                    Case "AVI7ProductosYServicios"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=64f0s__c7PY"
                    Case "AVI7CRUDCategorias"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=Y_RIdZmjSuo"
                    Case "AVI7CRUDSubcategorias"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=1PqHviBLsTI"
                    Case "AVI7CRUDProductosYServicios"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=82axVlRFSTE"
                    Case "AVI7Ofertas"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=d1mUrSRjqm0"
                    Case "AVI7CRUDOfertas"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=5f2-ie_4l20"
                    Case "AVI7CalendarioDeOfertas"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=Ksi5IUtQyxk"
                    Case "AVI7Compras"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=xVUnnZAeLAY"
                    ' AVI7Compras and AVI7CRUDCompras set the same Video value, so the parent node
                    ' and its child open the same tutorial.
                    Case "AVI7CRUDCompras"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=xVUnnZAeLAY"
                    Case "AVI7CambiarProducosDeUnaVenta"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=BqdCC1XP5LU"
                End Select
                ' This runs even when no Case matched. In that case Video is left at whatever a
                ' new clsVideoTutorial holds.
                objVideoTutorial.VideoTutorial()
            Catch ex As Exception
            End Try
        Else
            MsgBox("No hay video para esta opción.", MsgBoxStyle.Information, "SIN VIDEO")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the menu handler, but with a shorter list of cases. The designer sets no Tag on
    ''' any tvIndiceTema node, so as built every double-click here reaches the MsgBox.
    ''' </summary>
    Private Sub tvIndiceTema_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvIndiceTema.NodeMouseDoubleClick
        If Not IsNothing(e.Node.Tag) Then
            Try
                Dim objVideoTutorial As New clsVideoTutorial.clsVideoTutorial
                Select Case e.Node.Tag
                    Case "AVI7Presentacion"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=cJlzoOWfte4"
                    Case "AVI7AlmacenajeNZA"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=_A4Pc1FTgo0"
                    Case "AVI7CRUDNaves"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=qGhDTfTojUw"
                    Case "AVI7CRUDZonas"
                        objVideoTutorial.Video = "https://www.youtube.com/watch?v=QYuBuCG-7dA"
                End Select
                objVideoTutorial.VideoTutorial()
            Catch ex As Exception

            End Try
        Else
            MsgBox("No hay video para esta opción.", MsgBoxStyle.Information, "SIN VIDEO")
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Shows both trees opened out, with their root node highlighted, as soon as the form appears.
    ''' </summary>
    Private Sub frmVTIndice_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Nodes(0) throws if a tree is empty. Each tree has its own Try, so a failure in one
            ' still lets the other be set up.
            tvIndiceMenu.TopNode = tvIndiceMenu.Nodes(0)
            ' IsDoubleClick is still False at this point, so the Before handlers let every
            ' expansion through.
            tvIndiceMenu.ExpandAll()
            tvIndiceMenu.SelectedNode = tvIndiceMenu.Nodes(0)
            ' Keeps the selected node highlighted after focus moves to the other tree.
            tvIndiceMenu.HideSelection = False
        Catch ex As Exception

        End Try
        Try
            tvIndiceTema.TopNode = tvIndiceTema.Nodes(0)
            tvIndiceTema.ExpandAll()
            ' Same setup as the menu tree, applied to the topic tree's single root.
            tvIndiceTema.SelectedNode = tvIndiceTema.Nodes(0)
            tvIndiceTema.HideSelection = False
        Catch ex As Exception

        End Try
    End Sub

End Class

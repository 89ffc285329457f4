Imports System.IO

''' <summary>
''' Starts the program through its own entry point (the application framework and the real
''' mdiMenuPrincipal) and plays the user at the configuration and licence dialog: it fills the
''' trial registration data and presses Registrar, then closes the dialog. Message boxes are
''' answered by ContestadorDeMensajes. When the process ends (the program's End), it prints every
''' form that was open at some moment (FORMA name) and every message (MENSAJE text).
''' </summary>
Module Arranque
    Private ReadOnly Formas As New List(Of String)
    Private Contestador As ContestadorDeMensajes
    Private WithEvents Reloj As New Timer With {.Interval = 200}
    Private Registrado As Boolean = False
    Private Informado As Boolean = False

    Sub Main()
        Console.OutputEncoding = New System.Text.UTF8Encoding(False)
        Contestador = New ContestadorDeMensajes
        Reloj.Start()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(s, e) Informa()
        Dim Programa = Reflection.Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ALVIVIO.exe"))
        Programa.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        Informa()
    End Sub

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Formas.Contains(f.Name) Then Formas.Add(f.Name)
            If f.Name = "frmConfAcceso" AndAlso f.Visible AndAlso Not Registrado Then
                Registrado = True
                Escribe(f, "tbNombre", "Prueba de arranque")
                Escribe(f, "tbCelular", "5512345678")
                Escribe(f, "tbTelefonoFijo", "5587654321")
                Escribe(f, "tbCorreoElectronico", "prueba@ejemplo.mx")
                Escribe(f, "tbConfirmarCorreo", "prueba@ejemplo.mx")
                CType(f.Controls.Find("btnRegistrarDatos", True)(0), Button).PerformClick()
                f.Close()
            End If
        Next
    End Sub

    Private Sub Escribe(f As Form, Nombre As String, Texto As String)
        f.Controls.Find(Nombre, True)(0).Text = Texto
    End Sub

    Private Sub Informa()
        If Informado Then Exit Sub
        Informado = True
        For Each Nombre In Formas
            Console.WriteLine("FORMA " & Nombre)
        Next
        For Each Mensaje In Contestador.Mensajes
            Console.WriteLine("MENSAJE " & Mensaje.Replace(vbCr, " ").Replace(vbLf, " "))
        Next
        Console.Out.Flush()
    End Sub
End Module

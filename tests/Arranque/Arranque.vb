Imports System.IO

''' <summary>
''' Starts the program through its own entry point (the application framework and the real
''' mdiMenuPrincipal) and plays the user at the configuration and licence dialog: it fills the
''' trial registration data and presses Registrar, then closes the dialog. Message boxes are
''' answered by ContestadorDeMensajes. When the process ends (the program's End), it prints every
''' form that was open at some moment (FORMA name) and every message (MENSAJE text).
''' With the argument CerrarSesion it starts instead behind the gate (the main window without its
''' start-up, as Prueba046Catalogos creates it), opens a catalogue grid in it and clicks Almacenes >
''' Cerrar sesión; before that click and at the dialog it prints the forms then open (ABIERTAS names).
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
        If Environment.GetCommandLineArgs().Contains("CerrarSesion") Then
            Dim Globales As Type = Programa.GetType("ALVIVIO.mdlDefinicionesGlobales")
            Globales.GetField("gServer").SetValue(Nothing, "SERVIDOR\INSTANCIA,1433")
            Globales.GetField("gBaseDeDatos").SetValue(Nothing, If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS")))
            Dim mdi = CType(Programa.CreateInstance("ALVIVIO.mdiMenuPrincipal"), Form)
            GetType(Form).GetEvent("Load").RemoveEventHandler(mdi, [Delegate].CreateDelegate(GetType(EventHandler), mdi, "mdiMenuPrincipal_Load"))
            AddHandler mdi.Shown, Sub()
                                      Opcion(mdi, "AlmConTiposDeDocumento").PerformClick()
                                      Abiertas()
                                      Opcion(mdi, "AlmCerrarSesion").PerformClick()
                                  End Sub
            Application.Run(mdi)
        Else
            Programa.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        End If
        Informa()
    End Sub

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Formas.Contains(f.Name) Then Formas.Add(f.Name)
            If f.Name = "frmConfAcceso" AndAlso f.Visible AndAlso Not Registrado Then
                Registrado = True
                Abiertas()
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

    Private Sub Abiertas()
        Console.WriteLine("ABIERTAS " & String.Join(",", Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible).Select(Function(x) x.Name)))
    End Sub

    Private Function Opcion(mdi As Form, Nombre As String) As ToolStripMenuItem
        Return CType(mdi.GetType().GetProperty(Nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem)
    End Function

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

' Declares the designer-side fields of a user control that edits one store's settings: address
' combo boxes, option panels, social-network text boxes, a tab page, a picture box and a folder
' and file dialog. It also holds the constants the control's logic uses: mode codes, page indexes,
' and column indexes for two grids. It keeps file-handling fields for reading and writing byte
' data and text. It exposes one public event for the host.
Imports ClsProcGenerales
Imports clsAVI7N
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAlmacen
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The WithEvents fields let handlers elsewhere in the partial class attach with Handles
    ''' clauses to these dialogs and controls.
    ''' </summary>
    Friend WithEvents fbd As FolderBrowserDialog
    Friend WithEvents ofd As OpenFileDialog
    Friend WithEvents cmbMunicipios As ComboBox
    Friend WithEvents cmbEstados As ComboBox
    Friend WithEvents cmbPaises As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents pnlDescuentos As Panel
    Friend WithEvents pnlGruposDeUsuarios As Panel
    Friend WithEvents pnlAutorizaModificaPrecio As Panel
    Friend WithEvents Label39 As Label
    Friend WithEvents pnlMonedaNacional As Panel
    Friend WithEvents cmbMonedaNacional As ComboBox
    Friend WithEvents Label40 As Label
    Friend WithEvents pnlImpuestoZona As Panel
    Friend WithEvents cmbImpuestoZona As ComboBox
    Friend WithEvents Label41 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents tbVersionFactura As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmbLDPAsignada As ComboBox
    Friend WithEvents Label64 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents tbYouTube As TextBox
    Friend WithEvents Label63 As Label
    Friend WithEvents tbThreads As TextBox
    Friend WithEvents Label62 As Label
    Friend WithEvents tbTikTok As TextBox
    Friend WithEvents Label58 As Label
    Friend WithEvents tbTwitter As TextBox
    Friend WithEvents Label57 As Label
    Friend WithEvents tbInstagram As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents tbFacebook As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents tbSnapchat As TextBox
    Friend WithEvents Label67 As Label
    Friend WithEvents TabTimbresSAT As TabPage
    Friend WithEvents pbVideoTutorial As PictureBox

    ''' <summary>
    ''' The event's signature comes from the CerrarElControlEventHandler delegate, so every handler
    ''' a host attaches must match it.
    ''' </summary>
    Public Event CerrarElControl As CerrarElControlEventHandler
#Region "Variables a Nivel de Control"
    ''' <summary>
    ''' These fields have no As clause, so they are typed Object and bound late.
    ''' </summary>
    Dim pAlmacen
    Dim pServidor
    Dim pBaseDeDatos
    Dim pNombreDeUsuario
    'Variables para Definir los Diferentes Estados del Control
    Const EnEspera As Integer = 0
    ''' <summary>
    ''' The mode codes are distinct integers, so one variable can hold the current mode. Values 5
    ''' and 6 are not used, and the sequence jumps from 4 to 7.
    ''' </summary>
    Const BuscandoRegistro As Integer = 1
    Const AgregandoRegistro As Integer = 2
    Const ModificandoRegistro As Integer = 3
    Const BorrandoRegistro As Integer = 4
    Const ConsultandoRegistro As Integer = 7

    'Variables de apoyo para Cargar los Datos
    Const frmGenerales As Integer = 0
    ''' <summary>
    ''' These run 0 through 4 with no gaps, so they can index a zero-based collection directly.
    ''' </summary>
    Const frmConsecutivos As Integer = 1
    Const frmConfiguracion As Integer = 2
    Const frmVarios As Integer = 3
    Const frmSAT As Integer = 4
    Const tdm_Entrada As Integer = 1
    Const tdm_Salida As Integer = 2

    ''' <summary>
    ''' Column indexes run 0 to 5. gc_Columnas equals the column count, 6, so it can size a grid.
    ''' </summary>
    Const gc_Registro As Integer = 0
    Const gc_Banco As Integer = 1
    Const gc_NombreBanco As Integer = 2
    Const gc_RFC As Integer = 3
    Const gc_Cuenta As Integer = 4
    Const gc_Borrar As Integer = 5
    Const gc_Columnas As Integer = 6

    'Manejo de Archivos
    Dim wFile As FileStream
    ''' <summary>
    ''' Byte arrays have no length until a file's contents are assigned, so they stay Nothing until
    ''' then.
    ''' </summary>
    Dim binarioKey() As Byte
    Dim NumCertificado
    Dim binarioCer() As Byte
    Dim fLen As Long
    Dim objStreamWriter As StreamWriter
    Dim objStreamReader As StreamReader

    'Variables para el Manejo de Fotos

    'Nuevas para el SAT
    'formulario...

    Const t_Paquete As Integer = 0
    ''' <summary>
    ''' The indexes run 0 to 7 with no gaps. t_Columnas is 8, the count, the same way gc_Columnas is
    ''' above.
    ''' </summary>
    Const t_FechaDeSolicitud As Integer = 1
    Const t_Cantidad As Integer = 2
    Const t_Utilizados As Integer = 3
    Const t_Disponibles As Integer = 4
    Const t_FechaUltTimbre As Integer = 5
    Const t_PaqueteVigente As Integer = 6
    Const t_NotificarCuandoQueden As Integer = 7
    Const t_Columnas As Integer = 8
#End Region

End Class

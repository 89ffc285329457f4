Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucHorario
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class release the control's own handle even if
        ' disposing the child components throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True). When
            ' disposing is False, other managed objects may already be finalized, so they are left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label41 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents nudMMAlimentosF1 As NumericUpDown
    Friend WithEvents nudHHAlimentosF1 As NumericUpDown
    Friend WithEvents Label43 As Label
    Friend WithEvents pnlAlimentosI1 As Panel
    Friend WithEvents Label38 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents nudMMAlimentosI1 As NumericUpDown
    Friend WithEvents nudHHAlimentosI1 As NumericUpDown
    Friend WithEvents Label40 As Label
    Friend WithEvents pnlIngreso1 As Panel
    Friend WithEvents Label34 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents nudMMIngreso1 As NumericUpDown
    Friend WithEvents nudHHIngreso1 As NumericUpDown
    Friend WithEvents Label33 As Label
    Friend WithEvents pnlDescansoEF As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents nudMMDescansoEF As NumericUpDown
    Friend WithEvents nudHHDescansoEF As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents pnlDescansoEI As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents nudMMDescansoEI As NumericUpDown
    Friend WithEvents nudHHDescansoEI As NumericUpDown
    Friend WithEvents Label14 As Label
    Friend WithEvents pnlAlimentosEF As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents nudMMAlimentosEF As NumericUpDown
    Friend WithEvents nudHHAlimentosEF As NumericUpDown
    Friend WithEvents Label17 As Label
    Friend WithEvents pnlAlimentosEI As Panel
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents nudMMAlimentosEI As NumericUpDown
    Friend WithEvents nudHHAlimentosEI As NumericUpDown
    Friend WithEvents Label20 As Label
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnGuardar As Button
    ''' <summary>
    ''' GroupBox2 and GroupBox3 hold the command buttons and the day checkboxes. Their captions are
    ''' set in InitializeComponent.
    ''' </summary>
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btnProcesar As Button
    ''' <summary>
    ''' The chbCA checkboxes give one independent flag per weekday, from Lunes to Domingo. Any
    ''' number of them can be checked at once.
    ''' </summary>
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents chbCADomingo As CheckBox
    Friend WithEvents chbCASabado As CheckBox
    Friend WithEvents chbCAViernes As CheckBox
    Friend WithEvents chbCAJueves As CheckBox
    Friend WithEvents chbCAMiercoles As CheckBox
    Friend WithEvents chbCAMartes As CheckBox
    Friend WithEvents chbCALunes As CheckBox
    ''' <summary>
    ''' The rbtn radio buttons name the weekdays one by one. Radio buttons that share a parent
    ''' container are mutually exclusive in Windows Forms, so a single one stays selected.
    ''' </summary>
    Friend WithEvents pnlCopiar As Panel
    Friend WithEvents rbtnLunes As RadioButton
    Friend WithEvents rbtnDomingo As RadioButton
    Friend WithEvents rbtnSabado As RadioButton
    Friend WithEvents rbtnViernes As RadioButton
    Friend WithEvents rbtnJueves As RadioButton
    Friend WithEvents rbtnMiercoles As RadioButton
    Friend WithEvents rbtnMartes As RadioButton
    ''' <summary>
    ''' clbSemana offers the weekdays as a checked list, so several items can be ticked at the same
    ''' time.
    ''' </summary>
    Friend WithEvents clbSemana As CheckedListBox
    Friend WithEvents Label21 As Label

    ''' <summary>
    ''' Lets a hosting form react when this control asks to be closed. Handlers must match the
    ''' CerrarElControlEventHandler delegate.
    ''' </summary>
    Public Event CerrarElControl As CerrarElControlEventHandler

    ''' <summary>
    ''' The server, database and user values are initialized to String instances, so string
    ''' operations on them never meet Nothing before they are assigned.
    ''' </summary>
    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    Dim pUsuario As String = ""

    ''' <summary>
    ''' The record and operation counters both start at 0.
    ''' </summary>
    Dim pRegistro As Integer = 0
    Dim pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' When this value indexes the first dimension of ArrHorarioSemanal, it has to stay between 0
    ''' and 6, or the access throws IndexOutOfRangeException.
    ''' </summary>
    Dim pDiaEnProceso As Integer = 0 'El día que esta siendo procesado (semana).

    ''' <summary>
    ''' Both flags start False for every new instance of the control.
    ''' </summary>
    Dim pDiaGuardado As Boolean = False
    Dim Cargando As Boolean = False

    ''' <summary>
    ''' Each control instance creates its own helper objects when its fields are initialized, which
    ''' happens before InitializeComponent runs in New.
    ''' </summary>
    Dim oMantHorarios As New clsALVIVIO.clsMantHorarios
    Dim oProcGrales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' An open OleDbDataReader keeps its connection busy until it is closed. Starting another
    ''' reader on the same connection while this one is open fails.
    ''' </summary>
    Dim rsHorario As OleDbDataReader = Nothing
    ''' <summary>
    ''' In Visual Basic the array bounds are upper indices, so this array is 7 by 37: rows 0 to 6
    ''' hold one day each, with 37 Integer slots per row. All slots start at 0, so the whole week
    ''' lives in memory before anything is stored.
    ''' </summary>
    Dim ArrHorarioSemanal(6, 36) As Integer 'Los 7 días de una semana. 

    ''' <summary>
    ''' InitializeComponent creates and lays out every control declared above. Any code that touches
    ''' those fields has to run after this call, or it will meet Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class

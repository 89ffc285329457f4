<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCapturarEstructura
    Inherits System.Windows.Forms.UserControl

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents nudCdeCN4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents rbtnNumericoN4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAlfanumericoN4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAlfabeticoN4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents tpNivel5 As System.Windows.Forms.TabPage
    Friend WithEvents chbUltimoNivelN5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents tbDescripcionN5 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblEjemploRealN5 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents nudCdeCN5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents rbtnNumericoN5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAlfanumericoN5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAlfabeticoN5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblRN3 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblRN2 As System.Windows.Forms.Label
    Friend WithEvents lblRN1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' tbUso is a single TextBox for the whole control, not one per level.
    ''' </summary>
    Friend WithEvents tbUso As System.Windows.Forms.TextBox
    Friend WithEvents lblN6 As System.Windows.Forms.Label
    Friend WithEvents lblRN6 As System.Windows.Forms.Label
    ''' <summary>
    ''' The level 6 controls follow the same pattern as levels 2 to 5, including chbUltimoNivelN6.
    ''' Level 6 is the highest level that has controls declared here.
    ''' </summary>
    Friend WithEvents tpNivel6 As System.Windows.Forms.TabPage
    Friend WithEvents rbtnNumericoN6 As System.Windows.Forms.RadioButton
    Friend WithEvents chbUltimoNivelN6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents tbDescripcionN6 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lblEjemploRealN6 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents nudCdeCN6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents rbtnAlfanumericoN6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAlfabeticoN6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmbTablaAUtilizarN1 to cmbTablaAUtilizarN6 give one ComboBox per level, and each is declared
    ''' next to its own Label.
    ''' </summary>
    Friend WithEvents cmbTablaAUtilizarN1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTablaAUtilizarN2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbTablaAUtilizarN3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbTablaAUtilizarN4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbTablaAUtilizarN5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbTablaAUtilizarN6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label

#Region "Variables y constantes del formulario"
    Private pDGyCP As DataSet
    ''' <summary>
    ''' In a class, a Const without a modifier is Private. The tp_ values run in one sequence from 0
    ''' to 7, so tp_NivelN equals N for every level from 1 to 6; for example, tp_Nivel4 is 4. Level
    ''' numbers and these positions are therefore interchangeable, with 0 before the levels and 7
    ''' after them.
    ''' </summary>
    Const tp_Introduccion As Integer = 0, tp_Nivel1 As Integer = 1, tp_Nivel2 As Integer = 2, tp_Nivel3 As Integer = 3, tp_Nivel4 As Integer = 4, tp_Nivel5 As Integer = 5, tp_Nivel6 As Integer = 6, tp_Resumen As Integer = 7
    ''' <summary>
    ''' The rh_ values use the same scheme. rh_Id takes 0, rh_Nivel1 to rh_Nivel6 take 1 to 6, and
    ''' rh_Reutilizar takes 7, which gives eight positions in all.
    ''' </summary>
    Const rh_Id As Integer = 0, rh_Nivel1 As Integer = 1, rh_Nivel2 As Integer = 2, rh_Nivel3 As Integer = 3, rh_Nivel4 As Integer = 4, rh_Nivel5 As Integer = 5, rh_Nivel6 As Integer = 6, rh_Reutilizar As Integer = 7
    ''' <summary>
    ''' rh_Columnas is 8, one more than the highest rh_ value of 7, so it equals the number of rh_
    ''' positions. For example, a loop from 0 to rh_Columnas - 1 visits rh_Id through rh_Reutilizar
    ''' exactly once each. If a position is added to the rh_ list, this count has to be raised with
    ''' it.
    ''' </summary>
    Const rh_Columnas As Integer = 8

#End Region

End Class

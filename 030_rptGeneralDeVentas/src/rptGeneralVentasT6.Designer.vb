Option Strict Off
Option Explicit On

Imports System.ComponentModel

Public Class rptGeneralVentasT6
  Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

  Public Overrides Property ResourceName() As String
    Get
      Return "rptGeneralVentasT6.rpt"
    End Get
    Set(ByVal value As String)
      ' Do nothing
    End Set
  End Property

  Public Overrides Property NewGenerator() As Boolean
    Get
      Return True
    End Get
    Set(ByVal value As Boolean)
      ' Do nothing
    End Set
  End Property

  Public Overrides Property FullResourceName() As String
    Get
      Return "rptGeneralDeVentas.rptGeneralVentasT6.rpt"
    End Get
    Set(ByVal value As String)
      ' Do nothing
    End Set
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(0)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(1)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(2)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(3)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(4)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(5)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(6)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(7)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(8)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Almacen() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(0)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Departamento() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(1)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Familia() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(2)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Marca() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(3)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Talla() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(4)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Color() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(5)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Modelo() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(6)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_TipoDeSeleccion() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(7)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_TipoDePeriodo() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(8)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Periodo() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(9)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Año() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(10)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_FechaInicio() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(11)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_FechaTermino() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(12)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Orden() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(13)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Direccion() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(14)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_DescripcionPeriodo() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(15)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_rptEncabezadoGVrpt_Almacen() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(16)
    End Get
  End Property

End Class

' Wraps an embedded Crystal Reports layout in a typed ReportClass, so code can create it with New
' and reach its sections and parameters by name instead of by index. The resource-name properties
' tell the base class which embedded report to load, and their setters throw assignments away so
' that binding stays fixed. The section and parameter accessors read fixed positions 0 to 4 and 0
' to 1 of the loaded definition, so they rely on the report keeping that order.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System


	
Public Class cyrRepUsuarios
    Inherits ReportClass
	
	''' <summary>
	''' Only chains to the base constructor; the base class locates the report through the resource
	''' names below.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Short file name of the embedded report; the empty setter keeps it fixed whatever a caller
	''' assigns.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "cyrRepUsuarios.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	Public Overrides Property NewGenerator() As Boolean
		Get
			Return true
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Namespace-qualified manifest resource name. It must match the name the report file is
	''' embedded under in the assembly, or the report cannot be found.
	''' </summary>
	Public Overrides Property FullResourceName() As String
		Get
			Return "SelmeLin.cyrRepUsuarios.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Browsable(false) and Hidden keep these accessors out of the property grid and out of
	''' designer-generated code. Each one returns the section at a fixed position, so Section1 is
	''' index 0 and Section5 is index 4.
	''' </summary>
	<System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section1() As Section
		Get
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section2() As Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section3() As Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section4() As Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section5() As Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property
	
	''' <summary>
	''' Parameters are read by position, not by name: NombreEmpresa is index 0 and RangoFechas is
	''' index 1. If the parameters in the report are reordered, these properties return different
	''' fields.
	''' </summary>
	<System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_RangoFechas() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property
End Class

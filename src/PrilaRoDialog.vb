' Declares the designer half of a dialog form: its controls, binding sources, grid columns and a
' tab control, and the Dispose override that releases the designer's component container. It also
' holds private per-instance state: a file logger, a file name and many DataTable fields covering
' configuration, addresses, countries, purchase and sales orders, openings and EDI product data.
' Declaring a field here assigns nothing to it.
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.Xml.XPath

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PrilaRoDialog
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Try/Finally makes the base Form still run its own Dispose even if disposing the
		' component container throws.
		Try
			' Components are released only on an explicit Dispose call (disposing True), not from
			' the finalizer, and only if the container was ever created.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' Runs last so the base form tears down its window handle and child controls after
			' this class's resources are gone.
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' WithEvents lets procedures in the class attach to these controls' events through Handles
	''' clauses, and Friend exposes the controls to the rest of the assembly.
	''' </summary>
	Friend WithEvents CloseButton As Button
	Friend WithEvents ShipViaLabel As Label
	Friend WithEvents NoteLabel As Label
	Friend WithEvents NoteTextBox As TextBox
	Friend WithEvents ShipViaComboBox As ComboBox
	Friend WithEvents ShipViaBindingSource As BindingSource
	Friend WithEvents CarrierLabel As Label
	Friend WithEvents CarrierBindingSource As BindingSource
	Friend WithEvents PrepaidCollectBindingSource As BindingSource
	Friend WithEvents CarrierComboBox As ComboBox
	Friend WithEvents PrepaidCollectComboBox As ComboBox
	Friend WithEvents PrepaidCollectLabel As Label
	Friend WithEvents TransferShipmentGroupBox As GroupBox
	Friend WithEvents TransferPointLabel As Label
	Friend WithEvents TransferPointComboBox As ComboBox
	Friend WithEvents TransferCarrierComboBox As ComboBox
	Friend WithEvents TransferShipViaComboBox As ComboBox
	Friend WithEvents TransferCarrierLabel As Label
	Friend WithEvents TransferShipViaLabel As Label
	Friend WithEvents TransferPointBindingSource As BindingSource
	Friend WithEvents QuoteRevisionLabel As Label
	Friend WithEvents QuoteNumberTextBox As TextBox
	Friend WithEvents QuotePrefixLabel As Label
	Friend WithEvents QuotePrefixComboBox As ComboBox
	Friend WithEvents QuotePrefixBindingSource As BindingSource
	Friend WithEvents QuoteRevisionComboBox As ComboBox
	Friend WithEvents QuoteNumberLabel As Label
	Friend WithEvents ProgramTypeLabel As Label
	Friend WithEvents ProgramTypeComboBox As ComboBox
	Friend WithEvents ProgramTypeBindingSource As BindingSource
	Friend WithEvents TransferCarrierBindingSource As BindingSource
	Friend WithEvents TransferShipViaBindingSource As BindingSource
	''' <summary>
	''' The tab control's two pages, StatusTabPage and ProgramTypesTabPage, are declared right after
	''' it.
	''' </summary>
	Friend WithEvents RenvetecTabControl As TabControl
	Friend WithEvents StatusTabPage As TabPage
	Friend WithEvents ProgramTypesTabPage As TabPage
	''' <summary>
	''' The grid's three text columns are declared directly below it, alongside their binding
	''' source.
	''' </summary>
	Friend WithEvents ProgramTypesDataGridView As DataGridView
	Friend WithEvents ProgramTypeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
	Friend WithEvents ProgramTypeDescriptionDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
	Friend WithEvents SortDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
	Friend WithEvents ProgramTypesBindingSource As BindingSource
	Friend WithEvents UseEdgeCheckBox As CheckBox

	''' <summary>
	''' Both fields hold Nothing until code assigns them, so any reader must assign them first.
	''' </summary>
	Private fFileLogger As FileLogger
	Private fFileName As String

	''' <summary>
	''' Each table starts as Nothing, so code that reads one before loading it fails with a null
	''' reference.
	''' </summary>
	Private fConfiguration As DataTable
	Private fAddress As DataTable
	Private fCountry As DataTable
	Private fPurchaseOrder As DataTable
	Private fPurchaseOrderDetail As DataTable
	Private fPurchaseOrderDetailOpening As DataTable
	Private fSalesOrder As DataTable
	Private fOpening As DataTable
	''' <summary>
	''' EDI tables are declared in pairs, each followed by a matching EdiPosition table.
	''' </summary>
	Private fEdiProduct As DataTable
	Private fEdiProductDoor As DataTable
	Private fEdiProductDoorEdiPosition As DataTable
	Private fEdiProductDoorPrep As DataTable
	Private fEdiProductDoorPrepEdiPosition As DataTable
	Private fEdiProductFrame As DataTable
	Private fEdiProductFrameEdiPosition As DataTable
	Private fEdiProductFrameComponent As DataTable
	Private fEdiProductFrameComponentEdiPosition As DataTable
	Private fEdiProductFrameComponentPrep As DataTable
	Private fEdiProductFrameComponentPrepEdiPosition As DataTable
	Private fEdiProductElevation As DataTable
	Private fEdiProductElevationComponent As DataTable
	Private fEdiProductElevationComponentEdiPosition As DataTable
	Private fEdiProductElevationPrepPart As DataTable
	Private fEdiProductElevationPrepPartEdiPosition As DataTable
	Private fEdiProductPart As DataTable
	Private fEdiProductPartEdiPosition As DataTable

End Class

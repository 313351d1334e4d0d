' Gives the dialog its constructors, a file name and a set of private accessors over two DataSets,
' ediData and configurationData. Most table properties fetch a named table from ediData on first
' use and cache it in a matching field, so later calls skip the lookup. Settings such as the EDI
' type and the source, destination and common paths are read by passing a "Key = '...'" filter to
' Utility.GetValue on the cached Configuration table. The two folder settings get a trailing
' backslash added, while source does not. configurationSetting instead searches a Configuration
' table in configurationData and logs any failure to fFileLogger.
Partial Public Class PrilaRoDialog : Inherits System.Windows.Forms.Form

#Region " Constructors "

  Public Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

  Public Sub New(fileName As String)
    ' Chains to the parameterless constructor so InitializeComponent has run before the file name
    ' is stored.
    Me.New()
    Me.FileName = fileName

  End Sub

#End Region

#Region " Fields and Properties "

  Public Property FileName As String
    Get
      Return fFileName
    End Get
    Set(value As String)
      fFileName = value
    End Set
  End Property

  ''' <summary>
  ''' The result is cached only once it parses to something other than EdiType.None. While the field
  ''' still holds None, every read queries the configuration again. If the configuration table or
  ''' the setting is absent, the read returns None.
  ''' </summary>
  Private ReadOnly Property EdiType As EdiType
    Get
      If IsNothing(fEdiType) OrElse fEdiType = EdiType.None Then
        If IsNotNothing(configuration) Then
          Dim value As String = Utility.GetValue(configuration, "Value", 1, "Key = 'EdiType'", Nothing, Nothing)
          If IsSomething(value) Then
            ' Enum.Parse is called with ignoreCase True, so a setting that differs from a member
            ' name only in letter case still matches. A value that names no member makes
            ' Enum.Parse throw ArgumentException, and nothing here catches it.
            fEdiType = [Enum].Parse(GetType(EdiType), value, True)
          End If
        End If
      End If
      Return fEdiType
    End Get
  End Property
  ''' <summary>
  ''' None marks the type as not yet resolved. The EdiType getter relies on this marker to decide
  ''' whether to look the setting up again.
  ''' </summary>
  Private fEdiType As EdiType = EdiType.None

  Private ReadOnly Property commonPath() As String
    Get
      Dim value As String = Utility.GetValue(configuration, "Value", 1, "Key = 'CommonPath'", Nothing, Nothing)
      ' A trailing backslash is added only when it is missing, so "C:\Data" becomes "C:\Data\" and
      ' "C:\Data\" stays the same. Callers can therefore append a file name directly. A value for
      ' which IsSomething is false is returned unchanged.
      Return Utility.IIf(IsSomething(value) AndAlso Not value.EndsWith("\"), value & "\", value)
    End Get
  End Property

  ''' <summary>
  ''' Unlike commonPath and destination, this value is returned as stored, with no trailing
  ''' backslash added.
  ''' </summary>
  Private ReadOnly Property source() As String
    Get
      Return Utility.GetValue(configuration, "Value", 1, "Key = 'Source'", Nothing, Nothing)
    End Get
  End Property

  Private ReadOnly Property destination() As String
    Get
      Dim value As String = Utility.GetValue(configuration, "Value", 1, "Key = 'Destination'", Nothing, Nothing)
      ' Applies the same trailing-backslash rule as commonPath, so a destination of "D:\Out" is
      ' returned as "D:\Out\".
      If IsSomething(value) AndAlso Not value.EndsWith("\") Then
        value &= "\"
      End If
      Return value
    End Get
  End Property

  ''' <summary>
  ''' Reads from configurationData rather than the ediData-backed configuration table. It returns
  ''' Nothing unless that DataSet has a Configuration table with both Key and Value columns.
  ''' </summary>
  Private ReadOnly Property configurationSetting(ByVal key As String) As String
    Get
      Dim returnValue As String = Nothing
      If IsSomething(configurationData.Tables) AndAlso configurationData.Tables.Contains("Configuration") Then
        If configurationData.Tables("Configuration").Columns.Contains("Key") AndAlso configurationData.Tables("Configuration").Columns.Contains("Value") Then
          Try
            ' The key is placed inside single quotes in a DataTable.Select filter expression. A
            ' key that itself contains a quote produces an invalid expression, and that exception
            ' goes to the Catch below.
            Dim rows As DataRow() = configurationData.Tables("Configuration").Select("Key = '" & key & "'", "", DataViewRowState.CurrentRows)
            ' Only the first matching row is used, so if a key appears more than once, the later
            ' rows are ignored. If no row matches, the result is still Nothing: either the check
            ' stops it, or indexing rows(0) throws and the Catch handles it.
            If IsSomething(rows) AndAlso IsNotNothing(rows(0), "Value") Then
              returnValue = rows(0)("Value").ToString
            End If
          Catch ex As Exception
            ' Any exception while selecting or reading is written to the file log. The getter then
            ' returns Nothing, so callers never see the exception.
            fFileLogger.AppendLine(ex.Message)
            returnValue = Nothing
          End Try
        End If
      End If
      Return returnValue
    End Get
  End Property

  ''' <summary>
  ''' This getter is not cached and looks up the table in configurationData on every call. It
  ''' returns Nothing when configurationData or its ProgramType table is missing.
  ''' </summary>
  Private ReadOnly Property programTypeDataTable As DataTable
    Get
      Dim returnValue As DataTable = Nothing
      If IsNotNothing(configurationData) Then
        If configurationData.Tables.Contains("ProgramType") Then
          returnValue = configurationData.Tables("ProgramType")
        End If
      End If
      Return returnValue
    End Get
  End Property

  ''' <summary>
  ''' Caches the table on first successful lookup. If ediData has no such table yet, the field stays
  ''' Nothing and the next call checks again, so a table added later is picked up. A table replaced
  ''' after caching is not, because the old reference is kept. All the table properties below follow
  ''' this same pattern.
  ''' </summary>
  Private ReadOnly Property configuration As DataTable
    Get
      ' The check reads ediData.Tables directly, so ediData must already be assigned before any of
      ' these properties is read.
      If IsNothing(fConfiguration) AndAlso ediData.Tables.Contains("Configuration") Then
        fConfiguration = ediData.Tables("Configuration")
      End If
      Return fConfiguration
    End Get
  End Property
  Private ReadOnly Property address As DataTable
    Get
      If IsNothing(fAddress) AndAlso ediData.Tables.Contains("Address") Then
        fAddress = ediData.Tables("Address")
      End If
      Return fAddress
    End Get
  End Property
  Private ReadOnly Property country As DataTable
    Get
      If IsNothing(fCountry) AndAlso ediData.Tables.Contains("Country") Then
        fCountry = ediData.Tables("Country")
      End If
      Return fCountry
    End Get
  End Property

  ''' <summary>
  ''' Like the other accessors, the name passed to Contains must match the table name exactly as it
  ''' appears in ediData. A table loaded under a different name leaves this property returning
  ''' Nothing.
  ''' </summary>
  Private ReadOnly Property purchaseOrder As DataTable
    Get
      If IsNothing(fPurchaseOrder) AndAlso ediData.Tables.Contains("PurchaseOrder") Then
        fPurchaseOrder = ediData.Tables("PurchaseOrder")
      End If
      Return fPurchaseOrder
    End Get
  End Property

  Private ReadOnly Property purchaseOrderDetail As DataTable
    Get
      If IsNothing(fPurchaseOrderDetail) AndAlso ediData.Tables.Contains("PurchaseOrderDetail") Then
        fPurchaseOrderDetail = ediData.Tables("PurchaseOrderDetail")
      End If
      Return fPurchaseOrderDetail
    End Get
  End Property

  Private ReadOnly Property purchaseOrderDetailOpening As DataTable
    Get
      If IsNothing(fPurchaseOrderDetailOpening) AndAlso ediData.Tables.Contains("PurchaseOrderDetailOpening") Then
        fPurchaseOrderDetailOpening = ediData.Tables("PurchaseOrderDetailOpening")
      End If
      Return fPurchaseOrderDetailOpening
    End Get
  End Property

  Private ReadOnly Property salesOrder As DataTable
    Get
      If IsNothing(fSalesOrder) AndAlso ediData.Tables.Contains("SalesOrder") Then
        fSalesOrder = ediData.Tables("SalesOrder")
      End If
      Return fSalesOrder
    End Get
  End Property
  Private ReadOnly Property opening As DataTable
    Get
      If IsNothing(fOpening) AndAlso ediData.Tables.Contains("Opening") Then
        fOpening = ediData.Tables("Opening")
      End If
      Return fOpening
    End Get
  End Property

  Private ReadOnly Property ediProduct As DataTable
    Get
      If IsNothing(fEdiProduct) AndAlso ediData.Tables.Contains("EdiProduct") Then
        fEdiProduct = ediData.Tables("EdiProduct")
      End If
      Return fEdiProduct
    End Get
  End Property

  ''' <summary>
  ''' The door, frame and elevation families each come with position and prep variants. Each variant
  ''' is a separate table with its own cache field, so caching one never fills another.
  ''' </summary>
  Private ReadOnly Property ediProductDoor As DataTable
    Get
      If IsNothing(fEdiProductDoor) AndAlso ediData.Tables.Contains("EdiProductDoor") Then
        fEdiProductDoor = ediData.Tables("EdiProductDoor")
      End If
      Return fEdiProductDoor
    End Get
  End Property

  Private ReadOnly Property ediProductDoorEdiPosition As DataTable
    Get
      If IsNothing(fEdiProductDoorEdiPosition) AndAlso ediData.Tables.Contains("EdiProductDoorEdiPosition") Then
        fEdiProductDoorEdiPosition = ediData.Tables("EdiProductDoorEdiPosition")
      End If
      Return fEdiProductDoorEdiPosition
    End Get
  End Property

  Private ReadOnly Property ediProductDoorPrep As DataTable
    Get
      If IsNothing(fEdiProductDoorPrep) AndAlso ediData.Tables.Contains("EdiProductDoorPrep") Then
        fEdiProductDoorPrep = ediData.Tables("EdiProductDoorPrep")
      End If
      Return fEdiProductDoorPrep
    End Get
  End Property

  Private ReadOnly Property ediProductDoorPrepEdiPosition As DataTable
    Get
      If IsNothing(fEdiProductDoorPrepEdiPosition) AndAlso ediData.Tables.Contains("EdiProductDoorPrepEdiPosition") Then
        fEdiProductDoorPrepEdiPosition = ediData.Tables("EdiProductDoorPrepEdiPosition")
      End If
      Return fEdiProductDoorPrepEdiPosition
    End Get
  End Property

  Private ReadOnly Property ediProductFrame As DataTable
    Get
      If IsNothing(fEdiProductFrame) AndAlso ediData.Tables.Contains("EdiProductFrame") Then
        fEdiProductFrame = ediData.Tables("EdiProductFrame")
      End If
      Return fEdiProductFrame
    End Get
  End Property

  Private ReadOnly Property ediProductFrameEdiPosition As DataTable
    Get
      If IsNothing(fEdiProductFrameEdiPosition) AndAlso ediData.Tables.Contains("EdiProductFrameEdiPosition") Then
        fEdiProductFrameEdiPosition = ediData.Tables("EdiProductFrameEdiPosition")
      End If
      Return fEdiProductFrameEdiPosition
    End Get
  End Property

  Private ReadOnly Property ediProductFrameComponent As DataTable
    Get
      If IsNothing(fEdiProductFrameComponent) AndAlso ediData.Tables.Contains("EdiProductFrameComponent") Then
        fEdiProductFrameComponent = ediData.Tables("EdiProductFrameComponent")
      End If
      Return fEdiProductFrameComponent
    End Get
  End Property

  Private ReadOnly Property ediProductFrameComponentEdiPosition As DataTable
    Get
      If IsNothing(fEdiProductFrameComponentEdiPosition) AndAlso ediData.Tables.Contains("EdiProductFrameComponentEdiPosition") Then
        fEdiProductFrameComponentEdiPosition = ediData.Tables("EdiProductFrameComponentEdiPosition")
      End If
      Return fEdiProductFrameComponentEdiPosition
    End Get
  End Property

  Private ReadOnly Property ediProductFrameComponentPrep As DataTable
    Get
      If IsNothing(fEdiProductFrameComponentPrep) AndAlso ediData.Tables.Contains("EdiProductFrameComponentPrep") Then
        fEdiProductFrameComponentPrep = ediData.Tables("EdiProductFrameComponentPrep")
      End If
      Return fEdiProductFrameComponentPrep
    End Get
  End Property

  Private ReadOnly Property ediProductFrameComponentPrepEdiPosition As DataTable
    Get
      If IsNothing(fEdiProductFrameComponentPrepEdiPosition) AndAlso ediData.Tables.Contains("EdiProductFrameComponentPrepEdiPosition") Then
        fEdiProductFrameComponentPrepEdiPosition = ediData.Tables("EdiProductFrameComponentPrepEdiPosition")
      End If
      Return fEdiProductFrameComponentPrepEdiPosition
    End Get
  End Property

  Private ReadOnly Property ediProductElevation As DataTable
    Get
      If IsNothing(fEdiProductElevation) AndAlso ediData.Tables.Contains("EdiProductElevation") Then
        fEdiProductElevation = ediData.Tables("EdiProductElevation")
      End If
      Return fEdiProductElevation
    End Get
  End Property

  Private ReadOnly Property ediProductElevationComponent As DataTable
    Get
      If IsNothing(fEdiProductElevationComponent) AndAlso ediData.Tables.Contains("EdiProductElevationComponent") Then
        fEdiProductElevationComponent = ediData.Tables("EdiProductElevationComponent")
      End If
      Return fEdiProductElevationComponent
    End Get
  End Property

  ''' <summary>
  ''' This is the last accessor in the cached pattern. A new table needs its own property and field
  ''' following the same check-then-cache shape.
  ''' </summary>
  Private ReadOnly Property ediProductElevationComponentEdiPosition As DataTable
    Get
      If IsNothing(fEdiProductElevationComponentEdiPosition) AndAlso ediData.Tables.Contains("EdiProductElevationComponentEdiPosition") Then
        fEdiProductElevationComponentEdiPosition = ediData.Tables("EdiProductElevationComponentEdiPosition")
      End If
      Return fEdiProductElevationComponentEdiPosition
    End Get
  End Property

#End Region

End Class

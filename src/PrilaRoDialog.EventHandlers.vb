' Loads the EDI mapping, input data and shared configuration into this dialog's datasets when it
' is shown, then writes the EDI file and saves edited program types when Send is clicked.
' formShown fills RenvetecDoorFrameXmlMappingData and EdiData, creates fFileLogger, and replaces
' the mapping's program types with those from the shared configuration file. It enables Send only
' on its success path, so fFileLogger and the loaded data are in place before sendButtonClick
' runs. Program-type edits are tracked through DataTable change state: load ends with
' AcceptChanges, so only later user edits make GetChanges non-empty and trigger a save. The cached
' table properties and column-name properties give the rest of the class table and column names
' taken from EdiData and the typed mapping dataset.
Imports System.IO
Imports System.Xml
Imports System.Threading.Thread

Partial Public Class PrilaRoDialog
   Inherits System.Windows.Forms.Form

#Region "   Event Handlers"

   ''' <summary>
   ''' Runs once the form is visible, so each status line can paint. The work runs on the UI thread,
   ''' so each stage adds its message and calls Refresh before the slow step begins. A failure at
   ''' any stage jumps to the outer Catch and skips every later stage.
   ''' </summary>
   Private Sub formShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

      Activate()
      Cursor.Current = Cursors.WaitCursor
      Refresh()

      Try
         StatusListBox.Items.Add("Loading EDI Mapping information...")
         StatusListBox.Refresh()
         ' The mapping comes from an embedded resource, so this stage does not depend on files
         ' beside the input.
         Using sr As New StringReader(GetEmbeddedResourceAsString("RenvetecDoorFrameXmlMapping.xml"))
            RenvetecDoorFrameXmlMappingData.ReadXml(sr)
         End Using
         StatusListBox.Items.Add("     Successful")
         StatusListBox.Items.Add("")

         StatusListBox.Items.Add("Creating log file...")
         StatusListBox.Refresh()
         ' The Log folder sits beside the input file and must exist before FileLogger is
         ' constructed with a path inside it.
         If Not Directory.Exists(Path.GetDirectoryName(FileName) & "\Log") Then
            Directory.CreateDirectory(Path.GetDirectoryName(FileName) & "\Log")
         End If
         ' Each run gets its own log. The name is made of fixed-width timestamp fields, so the
         ' files list in time order.
         fFileLogger = New FileLogger(Path.GetDirectoryName(FileName) & "\Log\" & Date.Now.ToString("yyyy-MM-dd_HH-mm-ss") & ".log")
         StatusListBox.Items.Add("     Successful")
         StatusListBox.Items.Add("")

         StatusListBox.Items.Add("Loading EDI data...")
         StatusListBox.Refresh()
         fFileLogger.AppendLine("Loading EDI data")
         EdiData.ReadXml(FileName)
         StatusListBox.Items.Add("     Successful")
         StatusListBox.Items.Add("")
         StatusListBox.Refresh()
         fFileLogger.AppendLine("Successful")

         StatusListBox.Items.Add("Loading configuration data...")
         StatusListBox.Refresh()
         fFileLogger.AppendLine("Loading configuration data")

         QuotePrefixBindingSource.Sort = SortColName
         ProgramTypeBindingSource.Sort = SortColName

         ' This filter hides the program type with id 1 from the editable grid view. The other
         ' binding sources only sort.
         ProgramTypesBindingSource.Filter = ProgramTypeIdColName & " > 1"
         ProgramTypesBindingSource.Sort = SortColName
         ShipViaBindingSource.Sort = SortColName
         CarrierBindingSource.Sort = SortColName
         PrepaidCollectBindingSource.Sort = SortColName
         TransferPointBindingSource.Sort = SortColName

         ' A blank first entry lets the revision be left unset, so the list holds 1000 items: the
         ' blank and 1 through 999.
         QuoteRevisionComboBox.Items.Add("")
         For i As Integer = 1 To 999
            QuoteRevisionComboBox.Items.Add(i.ToString)
         Next

         UseEdgeCheckBox.Checked = My.Settings.UseEdge

         ' The shared configuration is optional. When commonPath is empty or the file is missing,
         ' the embedded program types stay as loaded.
         If IsSomething(commonPath) AndAlso File.Exists(Path.Combine(commonPath, "RenvetecDoorFrame_Config.xml")) Then
            Try
               ConfigurationData.ReadXml(Path.Combine(commonPath, "RenvetecDoorFrame_Config.xml"))
            Catch ex As Exception
               ' A read failure sets ConfigurationData to Nothing, so the If below skips the
               ' replacement and the embedded defaults are kept.
               ConfigurationData = Nothing
            End Try
            If IsNotNothing(ConfigurationData) Then
               Dim programTypes As DataTable = programTypeDataTable
               If IsNotNothing(programTypes) AndAlso CurrentRowCount(programTypes) > 0 Then
                  ' AcceptChanges after Clear drops the deleted rows completely, so the later
                  ' GetChanges check cannot see them as pending deletions.
                  RenvetecDoorFrameXmlMappingData.ProgramType.Clear()
                  RenvetecDoorFrameXmlMappingData.ProgramType.AcceptChanges()

                  ' Setting step and seed to -1 and then back to 1 resets the column's
                  ' auto-increment counter, so the rows added below are numbered again from 1.
                  RenvetecDoorFrameXmlMappingData.ProgramType.Columns(ProgramTypeIdColName).AutoIncrementStep = -1L
                  RenvetecDoorFrameXmlMappingData.ProgramType.Columns(ProgramTypeIdColName).AutoIncrementSeed = -1L
                  RenvetecDoorFrameXmlMappingData.ProgramType.Columns(ProgramTypeIdColName).AutoIncrementStep = 1L
                  RenvetecDoorFrameXmlMappingData.ProgramType.Columns(ProgramTypeIdColName).AutoIncrementSeed = 1L

                  ' The row with id 1 comes first and the rest follow by numeric Sort. For
                  ' example, ids 3, 1, 2 with Sort 5, 9, 2 are added in the order 1, 2, 3. Sort is
                  ' parsed with CInt, so text that is not a number raises an error that the outer
                  ' Catch reports.
                  For Each dr As DataRow In CurrentRows(programTypes).
                          OrderBy(Function(o) IIf(CInt(o.Field(Of String)(ProgramTypeIdColName)) = 1, 0, 1)).
                          ThenBy(Function(t) CInt(t.Field(Of String)(SortColName)))
                     ' ProgramTypeId is not passed and comes from the reset auto-increment. Sort
                     ' is renumbered as current count plus one, so three configuration rows end up
                     ' with Sort 1, 2 and 3 whatever their stored values.
                     RenvetecDoorFrameXmlMappingData.ProgramType.AddProgramTypeRow(dr.Field(Of String)("ProgramTypeCode"),
                                                                               dr.Field(Of String)(ProgramTypeDescriptionColName),
                                                                               dr.Field(Of String)(DisplayColName),
                                                                               CurrentRowCount(RenvetecDoorFrameXmlMappingData.ProgramType) + 1)
                  Next
               End If
            End If
         End If
         ' Marks everything loaded so far as unchanged. After this, only user edits count in the
         ' GetChanges test in sendButtonClick.
         RenvetecDoorFrameXmlMappingData.AcceptChanges()

         ' The handler is attached only now, so the rows added during load do not have their
         ' Display and Sort rewritten.
         AddHandler RenvetecDoorFrameXmlMappingData.ProgramType.ProgramTypeRowChanged, AddressOf onProgramTypeRowChanged

         ' The success path clears the status list and enables Send. The Else path leaves the
         ' message visible and keeps Send disabled.
         If IsNotNothing(configuration) Then
            NoteTextBox.Text = Utility.GetValue(purchaseOrder, "Note", 1)

            StatusListBox.Items.Add("     Successful")
            StatusListBox.Items.Add("")
            StatusListBox.Refresh()
            fFileLogger.AppendLine("Successful")

            SendButton.Enabled = True
            CloseButton.Enabled = True

            StatusListBox.Items.Clear()
         Else
            StatusListBox.Items.Add("     Cannot find configuration table")
            fFileLogger.AppendLine("Cannot find configuration table")

            SendButton.Enabled = False

            CloseButton.Text = "Close"
            CloseButton.Enabled = True
         End If

      Catch ex As Exception
         ' Any load error leaves Send disabled, so a send cannot run on partly loaded data.
         SendButton.Enabled = False

         CloseButton.Text = "Close"
         CloseButton.Enabled = True

         StatusListBox.Items.Add("")
         StatusListBox.Items.Add("There was an error loading the Renvetec files")
         StatusListBox.Items.Add(ex.Message)

         ' fFileLogger is still Nothing if the failure happened before the log file was created.
         If IsNotNothing(fFileLogger) Then
            fFileLogger.AppendLine("There was an error loading the Renvetec files")
            fFileLogger.AppendLine(ex.Message)
         End If
      End Try

      Refresh()
      StatusListBox.Enabled = True
      Cursor.Current = Cursors.Default

   End Sub

   ''' <summary>
   ''' All buttons are disabled while the file is built, so Send cannot run twice at once. The
   ''' configuration file is saved first, and the EDI file is created either way.
   ''' </summary>
   Private Sub sendButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click

      StatusListBox.Enabled = False
      SendButton.Enabled = False
      CloseButton.Enabled = False
      Cursor.Current = Cursors.WaitCursor

      StatusListBox.Items.Add("Saving configuration file...")
      StatusListBox.Refresh()
      fFileLogger.AppendLine("Saving configuration file")
      Try
         ' The file is rewritten only when program-type rows were edited and the shared folder
         ' exists. Otherwise the existing file is left as it is.
         If IsNotNothing(RenvetecDoorFrameXmlMappingData.ProgramType.GetChanges) AndAlso
                  IsSomething(commonPath) AndAlso Directory.Exists(commonPath) Then
            Dim xmlConfigurationFile As New XmlDocument
            Dim rootNode As XmlElement
            Dim programTypesElement As XmlElement
            ' The element names match what formShown reads back through ConfigurationData,
            ' including ProgramTypeCode for the ProgramType field.
            XmlHelper.AddElement(xmlConfigurationFile, XmlHelper.CreateXmlDeclaration(xmlConfigurationFile, "1.0", "UTF-8", Nothing))
            rootNode = XmlHelper.AddElement(xmlConfigurationFile, "RenvetecDoorFrame_Configuration")
            programTypesElement = XmlHelper.AddElement(xmlConfigurationFile, rootNode, "ProgramTypes")

            Dim programTypeElement As XmlElement
            ' Rows use the same order as at load, with id 1 first and the rest by Sort, so a save
            ' followed by a reload keeps the order.
            For Each dr As RenvetecDoorFrameXmlMappingData.ProgramTypeRow In CurrentRows(Of RenvetecDoorFrameXmlMappingData.ProgramTypeRow)(RenvetecDoorFrameXmlMappingData.ProgramType).
                         OrderBy(Function(o) IIf(o.ProgramTypeId = 1, 0, 1)).
                         ThenBy(Function(t) t.Sort)
               programTypeElement = XmlHelper.AddElement(xmlConfigurationFile, programTypesElement, "ProgramType")

               XmlHelper.AddTextElement(xmlConfigurationFile, programTypeElement, ProgramTypeIdColName, dr.ProgramTypeId.ToString)
               XmlHelper.AddTextElement(xmlConfigurationFile, programTypeElement, "ProgramTypeCode", dr.ProgramType)
               XmlHelper.AddTextElement(xmlConfigurationFile, programTypeElement, ProgramTypeDescriptionColName, dr.ProgramTypeDescription)
               XmlHelper.AddTextElement(xmlConfigurationFile, programTypeElement, DisplayColName, dr.Display)
               XmlHelper.AddTextElement(xmlConfigurationFile, programTypeElement, SortColName, dr.Sort.ToString)
            Next

            xmlConfigurationFile.Save(Path.Combine(commonPath, "RenvetecDoorFrame_Config.xml"))

            Try
               ' The file is reloaded into a new DataSet, so ConfigurationData matches what was
               ' just saved. If the read fails, it becomes Nothing.
               ConfigurationData = New DataSet
               ConfigurationData.ReadXml(Path.Combine(commonPath, "RenvetecDoorFrame_Config.xml"))
            Catch ex As Exception
               ConfigurationData = Nothing
            End Try
         End If

         StatusListBox.Items.Add("")
         StatusListBox.Items.Add("Creating " & EdiType.ToString & " EDI file...")
         StatusListBox.Refresh()
         fFileLogger.AppendLine("Creating " & EdiType.ToString & " EDI file")

         ' A False result is reported as no products found rather than as an error.
         If createPurchaseOrderXML() Then
            StatusListBox.Items.Add("")
            StatusListBox.Items.Add("     " & EdiType.ToString & " EDI file was created. Please check above for errors or warnings")
            fFileLogger.AppendLine(EdiType.ToString & " EDI file was created")
         Else
            StatusListBox.Items.Add("     No products were found")
            fFileLogger.AppendLine("No products were found")
         End If
      Catch ex As Exception
         StatusListBox.Items.Add("")
         StatusListBox.Items.Add("     There was an error creating the " & EdiType.ToString & " EDI file")
         StatusListBox.Items.Add("")
         If IsSomething(ex.Message) Then
            ' A message can span several lines. Splitting on CRLF gives each line its own list
            ' item, since a ListBox item shows one line.
            For Each sLine As String In Split(ex.Message, vbCrLf, StringSplitOptions.None)
               StatusListBox.Items.Add(sLine)
            Next
         End If
         fFileLogger.AppendLine("There was an error creating the " & EdiType.ToString & " EDI file")
         fFileLogger.AppendLine(ex.Message)
      End Try

      ' Whatever the outcome, the dialog ends able only to close. Send stays disabled, so one
      ' dialog produces at most one EDI file.
      Refresh()

      StatusListBox.Enabled = True
      CloseButton.Text = "Close"
      CloseButton.Enabled = True
      Cursor.Current = Cursors.Default

   End Sub

   Private Sub closeButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
      Close()
   End Sub

   ''' <summary>
   ''' Assigning Display and Sort raises RowChanged again, so the handler detaches itself during the
   ''' assignments to stop it calling itself. For code A and description Std, Display becomes "A -
   ''' Std". A Sort of 0 or 1 is raised to 2, which keeps the first position for the row loaded with
   ''' Sort 1.
   ''' </summary>
   Private Sub onProgramTypeRowChanged(sender As Object, e As RenvetecDoorFrameXmlMappingData.ProgramTypeRowChangeEvent)
      RemoveHandler RenvetecDoorFrameXmlMappingData.ProgramType.ProgramTypeRowChanged, AddressOf onProgramTypeRowChanged
      e.Row.Display = e.Row.ProgramType & " - " & e.Row.ProgramTypeDescription
      If e.Row.Sort <= 1 Then
         e.Row.Sort = 2
      End If
      AddHandler RenvetecDoorFrameXmlMappingData.ProgramType.ProgramTypeRowChanged, AddressOf onProgramTypeRowChanged
   End Sub

   Private Sub ProgramTypeDataGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles ProgramTypesDataGridView.EditingControlShowing
      ' The grid reuses its editing control across cells, so the handler is removed first. Without
      ' this, a second handler would be added on each edit, or the sort filter would stay on other
      ' columns.
      RemoveHandler e.Control.KeyPress, AddressOf onSortColumnKeyPress
      ' The cast throws if the sort column's editor is not a TextBox.
      If ProgramTypesDataGridView.CurrentCell.ColumnIndex = SortDataGridViewTextBoxColumn.Index Then
         AddHandler CType(e.Control, TextBox).KeyPress, AddressOf onSortColumnKeyPress
      End If
   End Sub

   ''' <summary>
   ''' Cancels printable characters that are not digits. Control characters such as Backspace still
   ''' pass, so the user can edit the text.
   ''' </summary>
   Private Sub onSortColumnKeyPress(sender As Object, e As KeyPressEventArgs)
      If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
         e.Handled = True
      End If
   End Sub

#End Region

#Region "   Table and Column Name Properties"

   ''' <summary>
   ''' Cached on first successful lookup. While EdiData has no such table, this returns Nothing and
   ''' the lookup is tried again on the next call. The three properties below work the same way.
   ''' </summary>
   Private ReadOnly Property ediProductElevationPrepPart As DataTable
      Get
         If IsNothing(fEdiProductElevationPrepPart) AndAlso EdiData.Tables.Contains("EdiProductElevationPrepPart") Then
            fEdiProductElevationPrepPart = EdiData.Tables("EdiProductElevationPrepPart")
         End If
         Return fEdiProductElevationPrepPart
      End Get
   End Property

   Private ReadOnly Property ediProductElevationPrepPartEdiPosition As DataTable
      Get
         If IsNothing(fEdiProductElevationPrepPartEdiPosition) AndAlso EdiData.Tables.Contains("EdiProductElevationPrepPartEdiPosition") Then
            fEdiProductElevationPrepPartEdiPosition = EdiData.Tables("EdiProductElevationPrepPartEdiPosition")
         End If
         Return fEdiProductElevationPrepPartEdiPosition
      End Get
   End Property

   Private ReadOnly Property ediProductPart As DataTable
      Get
         If IsNothing(fEdiProductPart) AndAlso EdiData.Tables.Contains("EdiProductPart") Then
            fEdiProductPart = EdiData.Tables("EdiProductPart")
         End If
         Return fEdiProductPart
      End Get
   End Property

   Private ReadOnly Property ediProductPartEdiPosition As DataTable
      Get
         If IsNothing(fEdiProductPartEdiPosition) AndAlso EdiData.Tables.Contains("EdiProductPartEdiPosition") Then
            fEdiProductPartEdiPosition = EdiData.Tables("EdiProductPartEdiPosition")
         End If
         Return fEdiProductPartEdiPosition
      End Get
   End Property

   ''' <summary>
   ''' Column names come from the typed dataset's column objects, so a renamed column changes every
   ''' filter, sort and field access that uses these properties.
   ''' </summary>
   Private ReadOnly Property OrderLineData1IdColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.OrderLineData1.OrderLineData1IdColumn.ColumnName
      End Get
   End Property

   Private ReadOnly Property OrderLineData2IdColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.OrderLineData2.OrderLineData2IdColumn.ColumnName
      End Get
   End Property

   Private ReadOnly Property OrderLineData3IdColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.OrderLineData3.OrderLineData3IdColumn.ColumnName
      End Get
   End Property

   Private ReadOnly Property OrderLineData4IdColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.OrderLineData4.OrderLineData4IdColumn.ColumnName
      End Get
   End Property

   ''' <summary>
   ''' This and the following names are taken from OrderLineData1 columns, which assumes the other
   ''' OrderLineData tables use the same column names.
   ''' </summary>
   Private ReadOnly Property TagNameColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.OrderLineData1.TagNameColumn.ColumnName
      End Get
   End Property

   Private ReadOnly Property EdiPositionIdColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.OrderLineData1.EdiPositionIdColumn.ColumnName
      End Get
   End Property

   Private ReadOnly Property ConverterColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.OrderLineData1.ConverterColumn.ColumnName
      End Get
   End Property

   Private ReadOnly Property SpecialProcessingIdColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.OrderLineData1.SpecialProcessingIdColumn.ColumnName
      End Get
   End Property

   Private ReadOnly Property DefaultValueColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.OrderLineData1.DefaultValueColumn.ColumnName
      End Get
   End Property

   ''' <summary>
   ''' This name is also used as the sort key for the binding sources and the program-type rows,
   ''' which therefore must name their sort column the same way.
   ''' </summary>
   Private ReadOnly Property SortColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.OrderLineData1.SortColumn.ColumnName
      End Get
   End Property

   ''' <summary>
   ''' Program-type names come from the ProgramType table itself. They are used in the grid filter,
   ''' the configuration rows read at load and the elements written on save.
   ''' </summary>
   Private ReadOnly Property ProgramTypeIdColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.ProgramType.ProgramTypeIdColumn.ColumnName
      End Get
   End Property

   Private ReadOnly Property ProgramTypeColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.ProgramType.ProgramTypeColumn.ColumnName
      End Get
   End Property

   Private ReadOnly Property ProgramTypeDescriptionColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.ProgramType.ProgramTypeDescriptionColumn.ColumnName
      End Get
   End Property

   Private ReadOnly Property DisplayColName As String
      Get
         Return RenvetecDoorFrameXmlMappingData.ProgramType.DisplayColumn.ColumnName
      End Get
   End Property

#End Region

End Class

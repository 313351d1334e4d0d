''' <summary>
''' Chooses an XML file and shows it in a PrilaRoDialog. The first command-line argument is used
''' when it names an existing file; otherwise an open-file dialog filtered to .xml asks for one.
''' Both unhandled-exception events go to handlers that only show the exception message in a message
''' box.
''' </summary>
Module Main

    ''' <summary>Main entry point into the Windows application</summary>
    <STAThread()>
    Public Sub Main(args() As String)
        AddHandler AppDomain.CurrentDomain.UnhandledException, New UnhandledExceptionEventHandler(AddressOf unhandledException)
        AddHandler Application.ThreadException, New Threading.ThreadExceptionEventHandler(AddressOf threadException)

        Dim filename As String = Nothing
        If IsSomething(args) AndAlso IO.File.Exists(args(0)) Then
            filename = args(0)
        Else
            Using dialog As New OpenFileDialog
                dialog.Filter = "xml files (*.xml)|*.xml"
                If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    filename = dialog.FileName
                End If
            End Using
        End If

        ' Cancelling the dialog leaves filename as Nothing, so no main dialog opens and End stops
        ' the process.
        If IsSomething(filename) AndAlso IO.File.Exists(filename) Then
            Using mainDialog As New PrilaRoDialog(filename)
                mainDialog.ShowDialog()
            End Using
        End If
        End
    End Sub
    Private Sub unhandledException(sender As Object, e As UnhandledExceptionEventArgs)
        MessageBox.Show(DirectCast(e.ExceptionObject, Exception).Message, "Error")
    End Sub
    Private Sub threadException(sender As Object, e As Threading.ThreadExceptionEventArgs)
        MessageBox.Show(e.Exception.Message, "Error")
    End Sub

End Module

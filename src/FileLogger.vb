''' <summary>
''' Each write opens the file, appends and closes it, so no handle is held between calls. The lock
''' serializes writes through this instance only; two loggers on the same file are not coordinated.
''' </summary>
Public Class FileLogger
    Private fSyncLock As New Object
    Private fFilename As String = Nothing

#Region " CONSTRUCTOR "

    ''' <summary>Instantiates a new logger object and assigns it the filename</summary>
    Public Sub New(ByVal filename As String)
        ' Defaults to overwriting, so every new logger starts an empty file.
        Me.New(filename, True)
    End Sub

    ''' <summary>Instantiates a new logger object and assigns it the filename</summary>
    Public Sub New(ByVal filename As String, ByVal overwriteExisting As Boolean)
        fFilename = filename
        ' Deletes an existing file at construction; with false, entries are appended after earlier
        ' content.
        If overwriteExisting AndAlso System.IO.File.Exists(fFilename) Then
            IO.File.Delete(fFilename)
        End If
    End Sub

#End Region

#Region " PROPERTIES "

    Public Property Filename() As String
        Get
            Return fFilename
        End Get
        Set(ByVal value As String)
            ' Later writes go to the new path; the old file is left as it is.
            fFilename = value
        End Set
    End Property

#End Region

#Region " METHODS "

    ''' <summary>Appends string to log file</summary>
    Public Sub Append(ByVal value As String)
        ' Timestamp is on by default.
        Append(value, True)
    End Sub

    ''' <summary>Appends string to log file optionally including a timestamp</summary>
    Public Sub Append(ByVal value As String, ByVal includeTimeStamp As Boolean)
        SyncLock fSyncLock
            ' Append mode creates the file if it does not exist.
            Using writer As New System.IO.StreamWriter(fFilename, True)
                If includeTimeStamp Then
                    ' Local time in current-culture format, then a tab, then the text; no line
                    ' terminator is added.
                    writer.Write([String].Concat(DateTime.Now.ToString(), Utility.vbTab, value))
                Else
                    writer.Write(value)
                End If
            End Using
        End SyncLock
    End Sub

    ''' <summary>Appends default line terminator to log file optionally including a timestamp</summary>
    Public Sub AppendLine()
        AppendLine(True)
    End Sub

    ''' <summary>Appends default line terminator to log file optionally including a timestamp</summary>
    Public Sub AppendLine(ByVal includeTimeStamp As Boolean)
        SyncLock fSyncLock
            Using writer As New System.IO.StreamWriter(fFilename, True)
                If includeTimeStamp Then
                    ' With a timestamp, the line holds only the timestamp.
                    writer.WriteLine(DateTime.Now.ToString())
                Else
                    writer.WriteLine()
                End If
            End Using
        End SyncLock
    End Sub

    ''' <summary>Appends string to log file followed by the default line terminator</summary>
    Public Sub AppendLine(ByVal value As String)
        AppendLine(value, True)
    End Sub

    ''' <summary>Appends string to log file followed by the default line terminator optional timestamp</summary>
    Public Sub AppendLine(ByVal value As String, ByVal includeTimeStamp As Boolean)
        SyncLock fSyncLock
            Using writer As New IO.StreamWriter(fFilename, True)
                If includeTimeStamp Then
                    writer.WriteLine([String].Concat(DateTime.Now.ToString(), Utility.vbTab, value))
                Else
                    writer.WriteLine(value)
                End If
            End Using
        End SyncLock
    End Sub

#End Region

End Class

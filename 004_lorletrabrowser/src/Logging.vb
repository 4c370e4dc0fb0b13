' Appends diagnostic entries as quoted, semicolon-separated CSV lines to a file in the temp folder
' named after the running process. Both public Add overloads end in AddToDB, which runs either on
' the caller's thread or through Task.Run when _Async is True. AddToDB builds the row first. Then,
' under a lock on the Logging type, it deletes the file once it is larger than 1,000,000 bytes,
' writes a header into a new file and appends the row. Any exception is caught and dropped, so
' logging never throws to its caller.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Text
Imports System.Text.UTF8Encoding

<Serializable()> Public Class Logging
    ''' <summary>
    ''' The enum name, not its number, goes into the Type column, so ERROR is written as "ERROR"
    ''' rather than 2.
    ''' </summary>
    Public Enum eLogType
        [NOTHING] = 0
        [WARNING] = 1
        [ERROR] = 2
        [INFO] = 3
    End Enum

    Public Property LogGuid As String = String.Empty
    Public Property LogType As String = eLogType.NOTHING.ToString
    Public Property LogUserGuid As String = String.Empty
    Public Property LogClass As String = String.Empty
    Public Property LogFunction As String = String.Empty
    Public Property LogLoginToken As String = String.Empty
    Public Property LogInfo As String = String.Empty
    Public Property LogText As Byte() = Nothing
    Public Property LogTimeStamp As Date = Date.Now()

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Short form: all context columns stay empty and _Async is False, so the row is written before
    ''' this call returns.
    ''' </summary>
    Public Shared Sub Add(ByVal _Type As eLogType, ByVal _Text As String)
        Try
            Logging.Add(_Type, _Text, String.Empty, String.Empty, String.Empty, String.Empty, Nothing, False)
        Catch ex As Exception

        End Try
    End Sub

    Private Shared Sub AddToDB(ByVal _Type As eLogType, ByVal _Text As String, ByVal _Class As String, ByVal _Function As String, ByVal _UserGuid As String, ByVal _LoginToken As String, ByVal _TextDetail As String)
        Dim dbStr As String = String.Empty
        Try
            ' Only Text and TextDetail need null guards, because Replace is called on them; the
            ' other columns may stay Nothing and become empty fields when concatenated.
            If (_Text Is Nothing) Then _Text = String.Empty
            If (_TextDetail Is Nothing) Then _TextDetail = String.Empty
            Dim Stringqualifier As String = """"

            Dim Vals As New List(Of String)
            Vals.Add(CStr(Date.Now))
            Vals.Add(_Type.ToString)
            ' Double quotes are removed because every field is wrapped in quotes with no escaping,
            ' so a quote inside the text would end the field early.
            Vals.Add(_Text.Replace(Stringqualifier, String.Empty))
            Vals.Add(_UserGuid)
            Vals.Add(_LoginToken)
            Vals.Add(_Class)
            Vals.Add(_Function)
            Vals.Add(_TextDetail.Replace(Stringqualifier, String.Empty))

            Dim Separator As String = Microsoft.VisualBasic.ChrW(59).ToString()
            Dim Header As New List(Of String)

            ' Every run of a program with the same process name writes to one ProcessName.csv in
            ' the temp directory.
            Dim filePath As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetFileName(System.Diagnostics.Process.GetCurrentProcess.ProcessName) & ".csv")
            ' One writer at a time, so calls running at once (_Async) do not fail on the open file.
            SyncLock GetType(Logging)
                ' There is no archive, so above 1,000,000 bytes the whole log is deleted and
                ' started again. Doing this inside the lock keeps another writer in this process
                ' from appending between the size check and the delete.
                If Functions.GetFileSize(filePath, True) > 1000000L Then
                    IO.File.Delete(filePath)
                End If

                ' Existence is checked after the possible delete, so a file that was just removed
                ' gets a fresh header.
                Dim isNewFile As Boolean = False
                If Not IO.File.Exists(filePath) Then
                    isNewFile = True
                    Header.Add("Date")
                    Header.Add("Type")
                    Header.Add("Text")
                    Header.Add("UserGuid")
                    Header.Add("LoginToken")
                    Header.Add("Class")
                    Header.Add("Function")
                    Header.Add("TextDetail")
                End If

                ' The file is opened in append mode with UTF-8, and Using closes it before the
                ' lock is released.
                Using sw As New StreamWriter(filePath, True, Text.Encoding.UTF8)
                    If isNewFile Then
                        Dim Line As String = String.Empty
                        For Each Name As String In Header
                            Line &= Stringqualifier & Name & Stringqualifier & Separator
                        Next
                        If Not String.IsNullOrWhiteSpace(Line) Then
                            ' Each name was followed by a separator, so only the last one is
                            ' trimmed, giving "Date";"Type";...;"TextDetail".
                            If (Line.EndsWith(Separator) = True) Then Line = Line.Substring(0, Line.Length - 1)
                            sw.WriteLine(Line)
                        End If
                        isNewFile = False
                    End If

                    ' For values a and b this builds "a";"b"; and the line below removes the
                    ' trailing semicolon.
                    For Each Val As String In Vals
                        dbStr &= Stringqualifier & Val & Stringqualifier & Separator
                    Next

                    If (dbStr.EndsWith(Separator) = True) Then dbStr = dbStr.Substring(0, dbStr.Length - 1)
                    sw.WriteLine(dbStr)
                End Using
            End SyncLock

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Because this is an Async Sub, callers cannot await it. With _Async True it returns at the
    ''' Await and the row is written on a thread-pool thread, so rows from separate calls may land
    ''' in any order.
    ''' </summary>
    <Diagnostics.DebuggerStepThrough()>
    Public Shared Async Sub Add(ByVal _Type As eLogType, ByVal _Text As String, Optional ByVal _Class As String = Nothing, Optional ByVal _Function As String = Nothing, Optional ByVal _UserGuid As String = Nothing, Optional ByVal _LoginToken As String = Nothing, Optional ByVal _TextDetail As String = Nothing, Optional ByVal _Async As Boolean = False)
        Try
            If (_Async) Then
                Await Task.Run(Sub() AddToDB(_Type, _Text, _Class, _Function, _UserGuid, _LoginToken, _TextDetail))
            Else
                AddToDB(_Type, _Text, _Class, _Function, _UserGuid, _LoginToken, _TextDetail)
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class

' A grab bag of helper routines for Windows Forms code: date and quarter arithmetic, launching and
' counting processes, file and text hashing, file sizes, GDI+ image resizing, scaling and
' comparison, file dialogs, parsing numbers, strings and tax-style identifiers, comparing dotted
' versions, and formatting postal addresses. The class keeps no fields, so nothing is shared
' between calls and no call order is required. Some methods build on others: the kilobyte and
' megabyte sizes divide GetFileSizeInBytes, OpenFileDialogSingle wraps OpenFileDialogMulti, and
' ImageScale may shrink its input through ImageResizeByPercent. The string parsers lean on NZ,
' GetVersionHigher parses each part with FormatStringToInteger, and the long FormatAddress
' overload fills a CLASS_Address and hands it to the short one.
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Text

Public Class FunctionsEx

#Region "Enum"

    ''' <summary>
    ''' File categories. GetFileType returns PICTURE, MUSIC, VIDEO or NOTHING, while MEDIA is only
    ''' used as a dialog filter template that combines the other three lists.
    ''' </summary>
    Enum eFileType
        PICTURE
        MUSIC
        VIDEO
        MEDIA
        [NOTHING]
    End Enum

    ''' <summary>
    ''' Selects the crypto provider in GetHashFromFile and GetHashFromText.
    ''' </summary>
    Enum eHashType
        SHA1
        SHA256
        MD5
    End Enum

    ''' <summary>
    ''' Selects the character set that GetRandomText draws from.
    ''' </summary>
    Enum eUniqueCode
        NUMBERS
        CHARS
        ALL
    End Enum

    ''' <summary>
    ''' COMMA joins address sections with ", " and NEW_LINE joins them with an HTML line break.
    ''' </summary>
    Enum eAddressFormatSeparator
        NEW_LINE
        COMMA
    End Enum

    ''' <summary>
    ''' The results of GetVersionHigher.
    ''' </summary>
    Enum eVersionHigher
        ''' <summary>
        ''' GetVersionHigher returns these values as Int16 and can also return -1, which lies
        ''' outside this enum.
        ''' </summary>
        EQUAL = 0
        FIRST = 1
        SECOND = 2
    End Enum

    ''' <summary>
    ''' Window states, numbered as ProcessWindowStyle.
    ''' </summary>
    Enum eProcessWindows
        Normal
        Hidden
        Minimized
        Maximized
    End Enum

#End Region

#Region "Class"

    ''' <summary>
    ''' Plain holder for the address parts that FormatAddress joins. Every field starts as an empty
    ''' string, so any field that is never set is skipped when formatting.
    ''' </summary>
    Class CLASS_Address
        Public AdCompany As String = String.Empty
        Public AdName As String = String.Empty
        Public AdTitle As String = String.Empty
        Public AdStreet As String = String.Empty
        Public AdStreetNr As String = String.Empty
        Public AdStreetNrAdd As String = String.Empty
        Public AdPostalCode As String = String.Empty
        Public AdCity As String = String.Empty
        Public AdCountry As String = String.Empty
        Public AdVatNr As String = String.Empty
        Public AdEMail As String = String.Empty
        Public AdPhoneNr As String = String.Empty
    End Class
#End Region

#Region "Date and Time"
    ' GetFirstDayOfMonth
    ' GetLastDayOfMonth
    ' IsLastMonthOfQuarter
    ' GetLastDayOfQuarter
    ' IsTimeBetween

    Public Shared Function GetFirstDayOfMonth(_Date As DateTime) As DateTime

        ' Midnight on day 1 of the same month and year, so the time of day of the input is
        ' dropped.
        Return New DateTime(_Date.Year, _Date.Month, 1)

    End Function

    Public Shared Function GetLastDayOfMonth(_Date) As DateTime

        ' The parameter is untyped, so Year and Month are resolved at run time. DateSerial treats
        ' day 0 as the day before day 1 of the following month, which is the last day of the input
        ' month. For example, February 2024 gives DateSerial(2024, 3, 0), which is 29 February
        ' 2024.
        Return DateSerial(_Date.Year, _Date.Month + 1, 0)

    End Function

    Public Function IsLastMonthOfQuarter(_Date As DateTime) As Boolean

        ' This is an instance method, unlike most of its neighbours, so the caller needs a
        ' FunctionsEx object.
        Select Case _Date.Month
            Case 3, 6, 9, 12
                IsLastMonthOfQuarter = True
            Case Else
                IsLastMonthOfQuarter = False
        End Select

    End Function

    Public Function GetLastDayOfQuarter(_Date As DateTime) As DateTime

        Dim ThreeMonthsPart As Integer
        ' Maps months 1 to 12 onto quarters 1 to 4 by integer division. For example, May gives (5
        ' - 1) \ 3 + 1 = 2.
        ThreeMonthsPart = ((_Date.Month - 1) \ 3) + 1

        ' Day 0 of the month after the quarter is the quarter's last day. Quarter 2 gives
        ' DateSerial(y, 7, 0), which is 30 June, and quarter 4 gives month 13, which DateSerial
        ' rolls over to 31 December of the same year.
        Return DateSerial(_Date.Year, 3 * ThreeMonthsPart + 1, 0)

    End Function

    Public Shared Function IsTimeBetween(_StartTime As DateTime,
                                         _EndTime As DateTime,
                                         _Time As DateTime,
                                         Optional _IgnoreDate As Boolean = False) As Boolean

        ' Moves all three values onto the same day (1 January 1900) and keeps hours, minutes and
        ' seconds, so only the clock times are compared.
        If _IgnoreDate = True Then
            _StartTime = New DateTime(1900, 1, 1, _StartTime.Hour, _StartTime.Minute, _StartTime.Second)
            _EndTime = New DateTime(1900, 1, 1, _EndTime.Hour, _EndTime.Minute, _EndTime.Second)
            _Time = New DateTime(1900, 1, 1, _Time.Hour, _Time.Minute, _Time.Second)

            ' An end of exactly 00:00 (any seconds) is pushed to the next day, so a window such as
            ' 22:00 to 00:00 still contains 23:30. No other end time is moved.
            If _EndTime.Hour = 0 AndAlso _EndTime.Minute = 0 Then
                _EndTime = _EndTime.AddDays(1)
            End If
        End If

        ' Both bounds are inclusive, so a time equal to the start or to the end counts as inside.
        If _Time >= _StartTime AndAlso _Time <= _EndTime Then
            Return True
        End If

        Return False

    End Function
#End Region

#Region "File I/O"
    ' GetFileVersionInfo
    ' ProcessStart
    ' ProcessIsRunning
    ' ProcessRunningTimes
    ' GetHashFromFile
    ' GetHashFromText
    ' GetFileSizeInMegabytes
    ' GetFileSizeInKilobytes
    ' GetFileSizeInBytes

    Public Shared Function GetFileVersionInfo(_FilePath As String) As Version

        ' Version.Parse throws when the file has no version resource (FileVersion is null) or when
        ' the string is not purely dotted numbers.
        Return Version.Parse(FileVersionInfo.GetVersionInfo(_FilePath).FileVersion)

    End Function

    Public Shared Sub ProcessStart(_FileName As String,
                                   Optional _WaitForExit As Integer = 600000,
                                   Optional _UseShellExecute As Boolean = False,
                                   Optional _Arguments As String = Nothing,
                                   Optional _WindowStyle As ProcessWindowStyle = ProcessWindowStyle.Normal,
                                   Optional _KillAfterTime As Boolean = False,
                                   Optional _WorkingDir As String = Nothing,
                                   Optional _RunAs As Boolean = False)


        Dim myProcess As Process = New Process

        myProcess.StartInfo.FileName = _FileName

        ' The "runas" verb is only set on OS major version 6 or later. The verb takes effect only
        ' when shell execute is used, so _UseShellExecute has to be True as well.
        If Environment.OSVersion.Version.Major >= 6 AndAlso _RunAs = True Then
            myProcess.StartInfo.Verb = "runas"
        End If

        ' A working directory that is empty or does not exist is ignored, and the process starts
        ' in the default directory instead.
        If Not String.IsNullOrEmpty(_WorkingDir) AndAlso IO.Directory.Exists(_WorkingDir) Then
            myProcess.StartInfo.WorkingDirectory = _WorkingDir
        End If

        If Not String.IsNullOrEmpty(_Arguments) Then
            myProcess.StartInfo.Arguments = _Arguments
        End If

        myProcess.StartInfo.UseShellExecute = _UseShellExecute

        myProcess.StartInfo.WindowStyle = _WindowStyle

        ' Start throws if the file cannot be found or launched, and in that case no waiting or
        ' killing happens.
        myProcess.Start()

        ' Waits at most _WaitForExit milliseconds (default 600000, that is ten minutes). A value
        ' of zero or less returns at once, and the process is then never killed. Kill only happens
        ' when _KillAfterTime is set and the process is still running after the timeout.
        If _WaitForExit > 0 Then
            myProcess.WaitForExit(_WaitForExit)
            If _KillAfterTime = True Then
                If Not myProcess.HasExited Then
                    myProcess.Kill()
                End If
            End If
        End If


        ' Close frees this Process object's resources but does not end the started program.
        myProcess.Close()

    End Sub

    Public Shared Function ProcessIsRunning(_ProcessName As String, Optional _MessageIfIsRunning As Boolean = False) As Boolean

        ' Drops any directory and extension, so "app.exe" and "C:\x\app.exe" both look up
        ' processes named "app".
        Dim myProcessName As String = IO.Path.GetFileNameWithoutExtension(_ProcessName)

        Dim myProcessList() As Process = Process.GetProcessesByName(myProcessName)

        ' True only when more than one process has that name, so a single instance, for example
        ' the caller itself, does not count as already running.
        If myProcessList.Length > 1 Then

            If _MessageIfIsRunning = True Then
                MessageBox.Show("Programm ist bereits einmal gestartet!",
                                "Achtung!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Return True
        End If

        Return False

    End Function

    Public Shared Function ProcessRunningTimes(_ProcessName As String) As Int32

        Dim myProcessName As String = IO.Path.GetFileNameWithoutExtension(_ProcessName)

        Dim myProcessList() As Process = Process.GetProcessesByName(myProcessName)

        ' Counts every process with that name, including the caller if it has that name.
        Return myProcessList.Length

    End Function

    Public Shared Function GetHashFromFile(_FilePath As String,
                                           Optional _HashType As eHashType = eHashType.SHA1) As String


        ' Declared as Object, so ComputeHash and Hash are resolved at run time.
        Dim myProvider As Object = Nothing
        ' An eHashType value outside the three cases leaves the provider as Nothing, and the
        ' late-bound ComputeHash call then fails.
        Select Case _HashType
            Case eHashType.MD5
                myProvider = New MD5CryptoServiceProvider
            Case eHashType.SHA1
                myProvider = New SHA1CryptoServiceProvider
            Case eHashType.SHA256
                myProvider = New SHA256CryptoServiceProvider
        End Select

        Dim myHashResult() As Byte = Nothing

        Dim myFstream As IO.FileStream = Nothing

        Dim sOutput As String = String.Empty
        Dim sTmp As String = String.Empty

        Dim i As Integer

        ' Opened for reading with FileShare.Read and an 8 KB buffer, so other readers may hold the
        ' file open at the same time.
        myFstream = New IO.FileStream(_FilePath, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 8192)

        myProvider.ComputeHash(myFstream)

        myFstream.Close()
        ' Hash keeps the digest from ComputeHash, so it can still be read after the stream is
        ' closed.
        myHashResult = myProvider.Hash

        For i = 0 To myHashResult.Length - 1 Step +1

            ' Hex gives uppercase digits without a leading zero, so a single digit is padded: byte
            ' 10 gives "A", which becomes "0A". The result is uppercase hex, whereas
            ' GetHashFromText returns lowercase hex.
            sTmp = Hex(myHashResult(i))

            If Len(sTmp) = 1 Then
                sTmp = "0" & sTmp
            End If

            sOutput = sOutput & sTmp
        Next

        Return sOutput

    End Function

    Public Shared Function GetHashFromText(_Value As String,
                                           Optional _HashType As eHashType = eHashType.SHA1) As String


        Dim myProvider As Object = Nothing
        Select Case _HashType
            Case eHashType.MD5
                myProvider = New MD5CryptoServiceProvider
            Case eHashType.SHA1
                myProvider = New SHA1CryptoServiceProvider
            Case eHashType.SHA256
                myProvider = New SHA256CryptoServiceProvider
        End Select

        ' The text is hashed as UTF-8 bytes, so the same string gives the same digest whatever the
        ' system code page is.
        Dim myBytes As Byte() = Encoding.UTF8.GetBytes(_Value)
        myBytes = myProvider.ComputeHash(myBytes)

        Dim mySourceHash As String = String.Empty

        For Each b As Byte In myBytes
            ' "x2" writes each byte as two lowercase hex digits. Compare results of the two hash
            ' methods case-insensitively.
            mySourceHash &= b.ToString("x2")
        Next

        Return mySourceHash

    End Function


    Public Shared Function GetFileSizeInMegabytes(_FilePath As String) As Int64
        ' The "/" operator divides as floating point, and CType then rounds to the nearest whole
        ' number, with halves going to even. For example, 1,572,864 bytes is 1.5 MB and returns 2.
        Return CType(FunctionsEx.GetFileSizeInBytes(_FilePath) / 1024 / 1024, Int64)
    End Function

    Public Shared Function GetFileSizeInKilobytes(_FilePath As String) As Int64
        ' Same rounding as the megabyte version: 1,536 bytes is 1.5 KB and returns 2, and 511
        ' bytes returns 0.
        Return CType(FunctionsEx.GetFileSizeInBytes(_FilePath) / 1024, Int64)
    End Function

    Public Shared Function GetFileSizeInBytes(_FilePath As String) As Int64

        ' FileInfo.Length throws FileNotFoundException when the path does not exist.
        Dim myFileInfo As New System.IO.FileInfo(_FilePath)

        Return myFileInfo.Length

    End Function

#End Region

#Region "Images"
    ' ImageResizeByPercent
    ' ImageResizeByWidth
    ' ImageResizeByHeight
    ' ImageScale
    ' ImageCompare

    Public Shared Function ImageResizeByPercent(_SourceImage As Image, _
                                                _Percent As Integer, _
                                                _UseOriginalResolution As Boolean) As Image

        ' Int truncates toward zero. A 1,000 by 750 image at 33 percent becomes 330 by 247 (247.5
        ' truncated).
        Dim newWidth As Integer = CInt(Int(_SourceImage.Width / 100 * _Percent))
        Dim newHeight As Integer = CInt(Int(_SourceImage.Height / 100 * _Percent))
        ' The returned bitmap is new and belongs to the caller, and the source image is left
        ' untouched.
        Dim newImg As New Bitmap(newWidth, newHeight)
        If _UseOriginalResolution Then newImg.SetResolution(_SourceImage.HorizontalResolution, _SourceImage.VerticalResolution)
        Dim g As Graphics = Graphics.FromImage(newImg)
        ' The source is stretched over the whole new bitmap with bicubic sampling, so the aspect
        ' ratio is only kept when both sides scale by the same factor.
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.DrawImage(_SourceImage, 0, 0, newWidth, newHeight)
        g.Dispose()
        Return newImg

    End Function

    Public Shared Function ImageResizeByWidth(_SourceImage As Image,
                                              _NewWidth As Integer,
                                              _UseOriginalResolution As Boolean) As Bitmap

        Dim myNewHeight As Integer
        Dim myThumbnailBitmap As Bitmap = Nothing
        Dim myRatio As Decimal

        ' Caps the target at the source width, so the image is never enlarged.
        If _NewWidth > _SourceImage.Width Then _NewWidth = _SourceImage.Width
        myRatio = New Decimal(_NewWidth / _SourceImage.Width)
        ' The Decimal result is converted implicitly to Integer, which rounds. For example, 800 by
        ' 600 resized to width 200 gives a ratio of 0.25 and a height of 150.
        myNewHeight = Decimal.Multiply(myRatio, _SourceImage.Height)
        myThumbnailBitmap = New Bitmap(_NewWidth, myNewHeight)
        If _UseOriginalResolution = True Then
            myThumbnailBitmap.SetResolution(_SourceImage.HorizontalResolution, _SourceImage.VerticalResolution)
        End If
        Dim myThumbnailGraph As Graphics = Graphics.FromImage(myThumbnailBitmap)
        myThumbnailGraph.DrawImage(_SourceImage, 0, 0, _NewWidth, myNewHeight)
        myThumbnailGraph.Dispose()
        Return myThumbnailBitmap

    End Function

    Public Shared Function ImageResizeByHeight(_SourceImage As Image,
                                               _NewHeight As Integer,
                                               _UseOriginalResolution As Boolean) As Bitmap

        Dim myNewWidth As Integer
        Dim myThumbnailBitmap As Bitmap = Nothing
        Dim myRatio As Decimal

        ' Mirrors ImageResizeByWidth: the height is capped at the source height and the width
        ' follows the ratio, so 800 by 600 resized to height 300 gives a width of 400.
        If _NewHeight > _SourceImage.Height Then _NewHeight = _SourceImage.Height
        myRatio = New Decimal(_NewHeight / _SourceImage.Height)
        myNewWidth = Decimal.Multiply(myRatio, _SourceImage.Width)
        myThumbnailBitmap = New Bitmap(myNewWidth, _NewHeight)
        If _UseOriginalResolution = True Then
            myThumbnailBitmap.SetResolution(_SourceImage.HorizontalResolution, _SourceImage.VerticalResolution)
        End If
        Dim myThumbnailGraph As Graphics = Graphics.FromImage(myThumbnailBitmap)
        myThumbnailGraph.DrawImage(_SourceImage, 0, 0, myNewWidth, _NewHeight)
        myThumbnailGraph.Dispose()
        Return myThumbnailBitmap

    End Function

    Public Shared Function ImageScale(ByVal _Image As Image,
                                      ByVal _Width As Integer,
                                      ByVal _Height As Integer,
                                      Optional ByVal _Align As ContentAlignment = ContentAlignment.MiddleCenter,
                                      Optional ByVal _ImageResizePercent As Integer = 100,
                                      Optional ByVal _UseOriginalResolution As Boolean = True) As Image

        Dim sourceWidth As Single = _Image.Width
        Dim sourceHeight As Single = _Image.Height
        Dim resize As Single = 1
        ' _Width and _Height only set the target aspect ratio. The canvas keeps the source size
        ' and grows the side that is too short to match that ratio. A 400 by 300 image with a 1:1
        ' target gives a 400 by 400 canvas.
        Dim Ratio As Single = CSng(_Width / _Height)
        ' Leinwand an Bild anpassen
        If CSng(sourceWidth / sourceHeight) < Ratio Then
            ' The canvas is too narrow for the target ratio, so it is widened around the full
            ' source height.
            sourceWidth = CSng(sourceHeight * Ratio)
        ElseIf CSng(sourceWidth / sourceHeight) > Ratio Then
            ' The canvas is too wide for the target ratio, so it is made taller around the full
            ' source width.
            sourceHeight = CSng(sourceWidth / Ratio)
        End If

        ' Prozess derart lange wiederholen bis der Leinwand vollständig mit dem Bild übereinstimmt
        Do While CSng((sourceHeight / resize)) > 1000 ' Sicherstellen das Performance von Graphics gewährt bleibt
            ' Halves the output until its height is at most 1,000 px. A 3,000 by 3,000 canvas goes
            ' 1 to 2 to 4 and gives a 750 by 750 bitmap.
            resize *= 2
        Loop

        ' Speicherplatz zuordnen und kopieren
        Dim bmp As New Bitmap(CInt(sourceWidth / resize), CInt(sourceHeight / resize))
        ' The canvas takes the source DPI unless the caller asks otherwise.
        If _UseOriginalResolution = True Then bmp.SetResolution(_Image.HorizontalResolution, _Image.VerticalResolution)
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' The area that the image does not cover stays white.
        g.FillRectangle(Brushes.White, 0, 0, CInt(sourceWidth / resize), CInt(sourceHeight / resize))
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        Dim PositionX, PositionY As Single

        PositionX = 0
        PositionY = 0

        ' The percent resize is applied after the canvas size was fixed from the original, so a
        ' value below 100 leaves a larger margin around the image.
        If Not _ImageResizePercent = 100 Then
            _Image = ImageResizeByPercent(_Image, _ImageResizePercent, True)
        End If

        ' Offsets are the leftover canvas space, all of it or half of it. In the 400 by 300 on 400
        ' by 400 example, MiddleCenter places the image at X 0 and Y 50, and BottomCenter at Y
        ' 100.
        Select Case _Align
            Case ContentAlignment.BottomCenter
                PositionY = CSng((sourceHeight / resize) - (_Image.Height / resize))
                PositionX = CSng(((sourceWidth / resize) - (_Image.Width / resize)) / 2)

            Case ContentAlignment.BottomLeft
                PositionY = CSng((sourceHeight / resize) - (_Image.Height / resize))
                PositionX = 0

            Case ContentAlignment.BottomRight
                PositionY = CSng((sourceHeight / resize) - (_Image.Height / resize))
                PositionX = CSng((sourceWidth / resize) - (_Image.Width / resize))

            Case ContentAlignment.MiddleCenter
                PositionY = CSng(((sourceHeight / resize) - (_Image.Height / resize)) / 2)
                PositionX = CSng(((sourceWidth / resize) - (_Image.Width / resize)) / 2)

            Case ContentAlignment.MiddleLeft
                PositionY = CSng(((sourceHeight / resize) - (_Image.Height / resize)) / 2)
                PositionX = 0

            Case ContentAlignment.MiddleRight
                PositionY = CSng(((sourceHeight / resize) - (_Image.Height / resize)) / 2)
                PositionX = CSng((sourceWidth / resize) - (_Image.Width / resize))

            Case ContentAlignment.TopCenter
                PositionY = 0
                PositionX = CSng(((sourceWidth / resize) - (_Image.Width / resize)) / 2)

            Case ContentAlignment.TopLeft
                PositionY = 0
                PositionX = 0

            Case ContentAlignment.TopRight
                PositionY = 0
                PositionX = CSng((sourceWidth / resize) - (_Image.Width / resize))
        End Select

        ' The image is drawn at its own size divided by the halving factor, so it fills the canvas
        ' along the side that set the ratio.
        g.DrawImage(_Image,
                        PositionX,
                        PositionY,
                        _Image.Width / resize,
                        _Image.Height / resize)

        g.Dispose()
        ' Only the temporary copy from ImageResizeByPercent is disposed here. The caller's image
        ' is never disposed.
        If Not _ImageResizePercent = 100 Then _Image.Dispose()
        Return bmp

    End Function

    Public Shared Function ImageCompare(_Image1 As Bitmap, _Image2 As Bitmap) As Boolean
        ' Images of different sizes differ.
        If _Image1.Size <> _Image2.Size Then Return False
        ' Compares pixel by pixel with GetPixel and returns False at the first difference.
        ' Checking the sizes first keeps the second image's indices in range.
        For i As Integer = 0 To _Image1.Width - 1
            For j As Integer = 0 To _Image1.Height - 1
                If _Image1.GetPixel(i, j) <> _Image2.GetPixel(i, j) Then Return False
            Next
        Next

        Return True
    End Function

#End Region

#Region "String"


    ' RemoveCharFromString
    ' FileStringWriter
    ' GetFileType
    ' OpenFileDialogSingle
    ' OpenFileDialogMulti
    ' ByteArrayToImage
    ' ImageToByteArray
    ' GetImageFromFile
    ' GetRandomText
    ' CommercialRound
    ' IsUidValid
    ' GetStringBefore
    ' GetStringBetween
    ' FormatStringToDecimal
    ' NumberHasDecimals
    ' FormatStringToInteger

    Public Shared Function RemoveCharFromString(ByVal _Value As String) As String
        ' Null and empty input both return an empty string.
        If String.IsNullOrEmpty(_Value) Then Return String.Empty

        Dim myPureString As String = String.Empty

        For myI As Integer = 0 To _Value.Length - 1
            ' Each single character is tested with IsNumeric and only those that pass are kept.
            ' For example, "AB12c3" gives "123".
            If IsNumeric(_Value.Substring(myI, 1)) = True Then
                myPureString &= _Value.Substring(myI, 1)
            End If
        Next

        Return myPureString
    End Function

    Public Shared Sub FileStringWriter(ByVal _File As String,
                                            ByVal _Text As String,
                                            ByVal _Append As Boolean,
                                            ByVal _Encoding As System.Text.Encoding)
        Dim mySw As System.IO.StreamWriter = Nothing

        ' With no encoding given, StreamWriter writes UTF-8 without a byte order mark. _Append
        ' False overwrites the file, and a missing file is created.
        If _Encoding Is Nothing Then
            mySw = New System.IO.StreamWriter(_File, _Append)
        Else
            mySw = New System.IO.StreamWriter(_File, _Append, _Encoding)
        End If

        mySw.Write(_Text)
        mySw.Close()
        mySw.Dispose()
        mySw = Nothing
    End Sub

    Public Shared Function GetFileType(ByVal _FileName) As FunctionsEx.eFileType

        ' The extension is uppercased, so ".Jpg" and ".JPG" match alike. A name without an
        ' extension yields "" and falls through to NOTHING.
        Select Case IO.Path.GetExtension(_FileName).ToUpper
            Case ".JPG",
                ".JPEG",
                ".BMP",
                ".GIF",
                ".TIF",
                ".PNG"

                Return eFileType.PICTURE

            Case ".MP3",
                ".WMA",
                ".WAV"

                Return eFileType.MUSIC

            Case ".MOV",
                ".WMV",
                ".MPEG",
                ".MPG",
                ".AVI",
                ".MP4"

                Return eFileType.VIDEO

            Case Else

                Return eFileType.NOTHING

        End Select

    End Function

    Public Shared Function OpenFileDialogSingle(Optional _Title As String = "Bitte auswählen",
                                         Optional _InitDirectory As String = Nothing,
                                         Optional _Filter As String = "Alle Dateien (*.*)|*.*",
                                         Optional _FilterVorlage As eFileType = eFileType.NOTHING) As String

        ' Runs the multi-select dialog with selection turned off, so at most one name comes back.
        Dim myReturn() As String = OpenFileDialogMulti(_Title,
                                                       _InitDirectory,
                                                       False,
                                                       _Filter,
                                                       _FilterVorlage)

        ' A cancelled dialog returns Nothing, which becomes an empty string here.
        If myReturn Is Nothing Then Return String.Empty Else Return myReturn(0)

    End Function

    Public Shared Function OpenFileDialogMulti(Optional _Title As String = "Bitte auswählen",
                                         Optional _InitDirectory As String = Nothing,
                                         Optional _MultiSelect As Boolean = True,
                                         Optional _Filter As String = "Alle Dateien (*.*)|*.*",
                                         Optional _FilterVorlage As eFileType = eFileType.NOTHING) As String()

        Dim myOpenFileDialog As New OpenFileDialog

        If Not String.IsNullOrEmpty(_InitDirectory) Then myOpenFileDialog.InitialDirectory = _InitDirectory

        ' A template other than NOTHING overrides _Filter. Only the filter string is used when no
        ' template is given.
        If _FilterVorlage <> eFileType.NOTHING Then
            Select Case _FilterVorlage
                Case eFileType.PICTURE
                    myOpenFileDialog.Filter = "Bitmap Files (*)|*.bmp;*.gif;*.jpg;*.jpeg;*.tif;*.png"
                Case eFileType.VIDEO
                    myOpenFileDialog.Filter = "Video Files (*)|*.mov;*.wmv;*.mpeg;*.mpg;*.avi;*.mp4"
                Case eFileType.MUSIC
                    myOpenFileDialog.Filter = "Music Files (*)|*.wma;*.mp3;*.wav"
                Case eFileType.MEDIA
                    myOpenFileDialog.Filter = "Media Files (*)|*.wma;*.mp3;*.wav;*.mov;*.wmv;*.mpeg;*.mpg;*.avi;*.mp4;*.bmp;*.gif;*.jpg;*.jpeg;*.tif;*.png"
                Case Else
                    myOpenFileDialog.Filter = "Alle Dateien (*.*)|*.*"
            End Select
        Else
            myOpenFileDialog.Filter = _Filter
        End If

        myOpenFileDialog.Multiselect = _MultiSelect
        myOpenFileDialog.Title = _Title

        Try
            ' The Finally block disposes the dialog even when returning from inside the Try. Any
            ' result other than OK returns Nothing, not an empty array.
            If myOpenFileDialog.ShowDialog() = DialogResult.OK Then
                Return myOpenFileDialog.FileNames
            End If
        Finally
            myOpenFileDialog.Dispose()
        End Try

        myOpenFileDialog = Nothing
        Return Nothing
    End Function


    Public Shared Function ByteArrayToImage(ByVal _Bytes() As Byte) As Image
        'Convert Byte() to Image
        Dim mstream As New System.IO.MemoryStream(_Bytes)
        ' The MemoryStream is not closed because Image.FromStream needs its stream to stay open
        ' for as long as the image is used.
        Return System.Drawing.Image.FromStream(mstream)
    End Function

    Public Shared Function ImageToByteArray(ByVal _Image As Image,
                                            ByVal _Format As System.Drawing.Imaging.ImageFormat) As Byte()

        ' Draws the image into a fresh Bitmap and copies the source DPI onto it, so the encoded
        ' bytes keep the original resolution.
        Dim myBitmap As Bitmap = New Bitmap(_Image)
        myBitmap.SetResolution(_Image.HorizontalResolution, _Image.VerticalResolution)

        Dim myMemoryStream As New System.IO.MemoryStream()
        myBitmap.Save(myMemoryStream, _Format)
        myBitmap.Dispose()
        myMemoryStream.Flush()
        Return myMemoryStream.ToArray()

    End Function

    Public Shared Function GetImageFromFile(ByVal _FilePath As String) As Image
        Dim myFStream As System.IO.FileStream = Nothing

        Try
            Dim myImage As Image = Nothing

            myFStream = New System.IO.FileStream(_FilePath, System.IO.FileMode.Open)
            Using myStreamImage As Image = Image.FromStream(myFStream)
                ' The clone no longer depends on the stream, so the file can be closed and
                ' released while the returned image stays usable.
                myImage = myStreamImage.Clone
            End Using
            myFStream.Close()
            GC.Collect()
            Return myImage

        Catch myEx As Exception
            ' Any failure, such as a missing path, a locked file or data that is not an image,
            ' returns Nothing instead of throwing.
            Return Nothing
        Finally
            If myFStream IsNot Nothing Then
                myFStream.Dispose()
                myFStream = Nothing
            End If
        End Try

    End Function

    Public Shared Function GetRandomText(Optional _Length As Integer = 6,
                                         Optional _Selection As eUniqueCode = eUniqueCode.ALL) As String

        Dim myCodeList As String = String.Empty
        ' The letter set skips I, O and Q, and the digit sets skip 0.
        Select Case _Selection
            Case eUniqueCode.ALL
                myCodeList = "ABCDEFGHJKLMNPRSTUVWXYZ123456789"
            Case eUniqueCode.CHARS
                myCodeList = "ABCDEFGHJKLMNPRSTUVWXYZ"
            Case eUniqueCode.NUMBERS
                myCodeList = "123456789"
        End Select

        Dim myBuilder As New StringBuilder()
        Dim myRandom As Integer

        For myI As Byte = 1 To _Length
            Randomize()
            ' Rnd gives a value in [0, 1), which is scaled to 0 up to length minus 1 and rounded
            ' by CInt into a character index. For ALL (32 characters) the index runs from 0 to 31.
            ' Randomize reseeds from the timer before each character.
            myRandom = CInt(CSng((Rnd() * (Len(myCodeList) - 1))))
            myBuilder.Append(myCodeList.Trim.Chars(myRandom))
        Next

        Return myBuilder.ToString

    End Function

    Public Shared Function CommercialRound(ByVal _Value As Decimal,
                                           ByVal _NumDigitsAfterDecimal As Integer,
                                           Optional ByVal _FiveRoundUp As Boolean = True) As Decimal

        Const myRoundUp As Boolean = True
        Const myRoundDown As Boolean = False

        ' Shifts the rounding digit in front of the decimal point. For example, 2.345 with 2
        ' digits becomes 234.5.
        Dim myMultiplied As Decimal = _Value * CDec( _
            Math.Pow(10, _NumDigitsAfterDecimal))

        ' Floor rounds toward negative infinity, so -234.5 becomes -235 and the fraction left over
        ' stays between 0 and 1.
        Dim myWithoutDecimals As Decimal = Math.Floor(myMultiplied)

        ' Rounding down of halves: a fraction up to 0.5 first lowers the floor by one, and the
        ' check below raises it again when the fraction is not exactly 0.5. For example, 234.5
        ' goes to 233 and back to 234, while 234.6 stays at 234 and then goes to 235.
        If _FiveRoundUp = myRoundDown Then
            If myMultiplied - myWithoutDecimals <= 0.5D Then
                myWithoutDecimals -= 1
            End If
        ElseIf _FiveRoundUp = myRoundUp Then
            ' Rounding up of halves: 234.5 goes to 235 here, and the check below then sees -0.5
            ' and leaves it unchanged.
            If myMultiplied - myWithoutDecimals >= 0.5D Then
                myWithoutDecimals += 1
            End If
        End If

        ' Final nearest-value correction shared by both modes. After the steps above it only adds
        ' one when the current whole number is still half or more below the shifted value.
        If myMultiplied - myWithoutDecimals >= 0.5D Then
            myWithoutDecimals += 1
        End If

        ' Shifts back, so 235 with 2 digits returns 2.35. Negative halves move toward positive
        ' infinity: -2.345 gives -2.34.
        Return myWithoutDecimals / CDec(Math.Pow(10, _NumDigitsAfterDecimal))

    End Function

    Public Shared Function IsUidValid(_UID As String) As Boolean

        Dim mySearchPattern As String = "^"
        Dim myEndPattern As String = "$"
        Const myStrBeg As String = "([A-Z]{2})?"
        Const myStrMid As String = "(([1-9]\d{8})|([1-9]\d{11}))"
        Dim myFormat As Boolean = False

        ' Format check: an optional two-letter uppercase prefix, then 9 or 12 digits that do not
        ' start with 0.
        myFormat = Regex.IsMatch(_UID, _
                                  mySearchPattern & myStrBeg & _
                                  myStrMid & myEndPattern, _
                                  RegexOptions.Multiline)

        If myFormat = True Then

            Dim myUID As String = _UID

            ' The prefix is cut off so that the checksum only sees digits.
            If Regex.IsMatch(myUID, mySearchPattern & "[A-Z]{2}", RegexOptions.Multiline) Then
                myUID = myUID.Substring(2)
            End If

            Dim i As Integer = 8
            Dim myTmpNum As Integer = 0

            ' Weights the first seven digits from 8 down to 2 and sums them. For "123456782" this
            ' gives 8·1 + 7·2 + 6·3 + 5·4 + 4·5 + 3·6 + 2·7 = 112.
            Do While i >= 2
                myTmpNum += i * _
                  CType(myUID.Substring(0, 1), Integer)
                myUID = myUID.Substring(1)
                i -= 1
            Loop

            ' Subtracts 97 until the sum is zero or negative: 112 becomes 15 and then -82. An
            ' exact multiple of 97 stops at 0.
            Do While myTmpNum > 0
                myTmpNum -= 97
            Loop

            ' The remaining digits (2 of them for 9 digits, 5 for 12) must equal the negated
            ' remainder. For "123456782" the tail "82" matches 82, so the value is valid.
            myFormat = (myTmpNum * -1) = CType(myUID, Integer)

        End If

        Return myFormat

    End Function

    Public Shared Function GetStringBefore(ByVal _Value As String, ByVal _End As String) As String

        ' Cuts at the first occurrence of _End. When _End is absent, the whole value is returned.
        If Not _Value.Contains(_End) Then Return _Value
        Return _Value.Substring(0, _Value.IndexOf(_End))

    End Function


    Public Shared Function GetStringBetween(ByVal _Value As String,
                                          ByVal _Start As String,
                                          ByVal _End As String) As String

        Dim IndexOfEnd As Integer
        ' Starts just after the first _Start, or at 0 when _Start is absent.
        Dim IndexOfStart As Integer = _Value.IndexOf(_Start)

        IndexOfStart = If(IndexOfStart = -1, _
            0, _
            IndexOfStart + _Start.Length)

        ' Ends at the last _End, or at the string end when _End is absent. For example, "a[b]c]d"
        ' with "[" and "]" gives "b]c".
        IndexOfEnd = _Value.LastIndexOf(_End)
        IndexOfEnd = If(IndexOfEnd = -1, _
            _Value.Length, _
            IndexOfEnd)

        Dim Length As Integer = IndexOfEnd - IndexOfStart
        ' If the last _End lies before the end of the first _Start, the length is negative and
        ' Substring throws.
        Return _Value.Substring(IndexOfStart, Length)
    End Function

    Public Shared Function FormatStringToDecimal(ByVal _Text As String) As Decimal
        ' Nothing and empty both return 0. Other text is trimmed and parsed with the current
        ' culture, so whitespace-only or non-numeric text throws FormatException.
        If String.IsNullOrEmpty(NZ(_Text, String.Empty)) Then
            Return 0D
        Else
            Return Decimal.Parse(_Text.Trim)
        End If
    End Function

    Public Shared Function NumberHasDecimals(ByVal _Value As Decimal) As Boolean
        Dim myDiff As Decimal = _Value - Fix(_Value)

        ' Fix cuts toward zero, so any non-zero remainder, including -0.5 from -2.5, converts to
        ' True.
        If Math.Abs(myDiff) Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function FormatStringToInteger(ByVal _Text As String) As Integer
        ' Same rules as FormatStringToDecimal. Text such as "1.5" or "abc" throws FormatException.
        If String.IsNullOrEmpty(NZ(_Text, String.Empty)) Then
            Return 0
        Else
            Return Integer.Parse(_Text.Trim)
        End If
    End Function

#End Region

#Region "Misc"
    ' GetVersionHigher
    ' GetStampUser
    ' LeftEx
    ' RightEx
    ' FormatNothingToEmptyString
    ' NZ
    ' FormatAddress


    Public Shared Function GetVersionHigher(ByRef _Version1 As String,
                                            ByRef _Version2 As String) As Int16

        Try
            ' Empty or Nothing counts as lower than any non-empty version, and two empty versions
            ' are equal.
            If String.IsNullOrEmpty(_Version1) And String.IsNullOrEmpty(_Version2) Then Return eVersionHigher.EQUAL
            ' Returns FIRST if the first version is higher, SECOND if the second is, EQUAL if equal,
            ' -1 if a part fails to parse.
            If String.IsNullOrEmpty(_Version1) And Not String.IsNullOrEmpty(_Version2) Then Return eVersionHigher.SECOND
            If Not String.IsNullOrEmpty(_Version1) And String.IsNullOrEmpty(_Version2) Then Return eVersionHigher.FIRST

            Dim myVArr1() As String = Split(_Version1, ".")
            Dim myVArr2() As String = Split(_Version2, ".")

            ' Loops over the index range of the longer part list.
            Dim myLoop As Int16 = IIf(UBound(myVArr2) > UBound(myVArr1), UBound(myVArr2), UBound(myVArr1))
            Dim myCount As Int16

            For myCount = 0 To myLoop

                ' Once the shorter list runs out, the longer version wins, so "1.2.0" beats "1.2".
                If myCount > UBound(myVArr2) Then
                    Return eVersionHigher.FIRST
                End If

                If myCount > UBound(myVArr1) Then
                    Return eVersionHigher.SECOND
                End If

                ' Parts are compared as integers, not as text, so "1.2.10" beats "1.2.9". An empty
                ' part such as in "1..2" counts as 0.
                If FormatStringToInteger(myVArr1(myCount)) > FormatStringToInteger(myVArr2(myCount)) Then
                    Return eVersionHigher.FIRST
                End If

                If FormatStringToInteger(myVArr2(myCount)) > FormatStringToInteger(myVArr1(myCount)) Then
                    Return eVersionHigher.SECOND
                End If

            Next

            Return eVersionHigher.EQUAL

        Catch ex As Exception
            ' A part that is not an integer makes FormatStringToInteger throw, and the method then
            ' returns -1.
            Return -1
        End Try

    End Function

    Public Shared Function GetStampUser(Optional ByVal _Length As Integer = 30) As String
        ' Returns "user@machine", cut to _Length characters (default 30).
        Return LeftEx(System.Environment.UserName & "@" & System.Environment.MachineName, _Length)
    End Function

    Public Shared Function LeftEx(ByVal _Value As String,
                                  ByVal _Length As Integer) As String

        ' A negative length gives an empty string, and a length beyond the end returns the whole
        ' value.
        If _Length < 0 Then Return String.Empty
        If _Length > _Value.Length Then _Length = _Value.Length
        Return _Value.Substring(0, _Length)

    End Function

    Public Shared Function RightEx(ByVal _Value As String,
                                   ByVal _Length As Integer) As String

        ' A length beyond the end returns the whole value. A negative _Length gives a start index
        ' past the end, and Substring then throws.
        If _Length > _Value.Length Then _Length = _Value.Length
        Return _Value.Substring(_Value.Length - _Length)

    End Function

    Public Shared Function FormatNothingToEmptyString(ByVal _Value As String) As String
        ' Nothing becomes an empty string. Other strings, including empty ones, come back
        ' unchanged.
        Return NZ(_Value, String.Empty)
    End Function

    Public Shared Function NZ(ByVal _Value As Object,
                              Optional ByVal _ValueIfNull As Object = Nothing,
                              Optional ByVal _StringEmptyIsNULL As Boolean = False) As Object
        Try
            ' Both DBNull and Nothing count as missing. For example, NZ(DBNull.Value, 0) returns
            ' 0.
            If IsDBNull(_Value) Or _Value Is Nothing Then
                Return _ValueIfNull
            End If

            ' When requested, a value whose text form is empty is also treated as missing.
            If _StringEmptyIsNULL = True Then
                If _Value Is String.Empty Or _Value.ToString = "" Then
                    Return _ValueIfNull
                End If
            End If

            Return _Value

        Catch ex As Exception
            ' Any exception during the checks returns the fallback instead of propagating.
            Return _ValueIfNull
        End Try

    End Function

    Public Shared Function FormatAddress(Optional ByVal _Company As String = Nothing,
                                         Optional ByVal _Name As String = Nothing,
                                         Optional ByVal _Title As String = Nothing,
                                         Optional ByVal _Street As String = Nothing,
                                         Optional ByVal _StreetNr As String = Nothing,
                                         Optional ByVal _StreetNrAdd As String = Nothing,
                                         Optional ByVal _PostalCode As String = Nothing,
                                         Optional ByVal _City As String = Nothing,
                                         Optional ByVal _Country As String = Nothing,
                                         Optional ByVal _VatNr As String = Nothing,
                                         Optional ByVal _EMail As String = Nothing,
                                         Optional ByVal _PhoneNr As String = Nothing,
                                         Optional ByVal _Separator As eAddressFormatSeparator = eAddressFormatSeparator.COMMA,
                                         Optional ByVal _RemoveSeparatorFromEnd As Boolean = False) As String

        ' Every part except the phone number is normalised from Nothing to an empty string before
        ' the shared formatter runs.
        Dim myAddress As New CLASS_Address
        myAddress.AdCompany = FormatNothingToEmptyString(_Company)
        myAddress.AdName = FormatNothingToEmptyString(_Name)
        myAddress.AdTitle = FormatNothingToEmptyString(_Title)
        myAddress.AdStreet = FormatNothingToEmptyString(_Street)
        myAddress.AdStreetNr = FormatNothingToEmptyString(_StreetNr)
        myAddress.AdStreetNrAdd = FormatNothingToEmptyString(_StreetNrAdd)
        myAddress.AdPostalCode = FormatNothingToEmptyString(_PostalCode)
        myAddress.AdCity = FormatNothingToEmptyString(_City)
        myAddress.AdCountry = FormatNothingToEmptyString(_Country)
        myAddress.AdVatNr = FormatNothingToEmptyString(_VatNr)
        myAddress.AdEMail = FormatNothingToEmptyString(_EMail)
        myAddress.AdPhoneNr = _PhoneNr

        Return FormatAddress(myAddress, _Separator, _RemoveSeparatorFromEnd)

    End Function

    Public Shared Function FormatAddress(_Address As CLASS_Address,
                                         Optional ByVal _Separator As eAddressFormatSeparator = eAddressFormatSeparator.COMMA,
                                         Optional ByVal _RemoveSeparatorFromEnd As Boolean = False) As String

        ' Any other separator value leaves mySeparator as Nothing.
        Dim mySeparator As String = Nothing
        Select Case _Separator
            Case eAddressFormatSeparator.COMMA
                mySeparator = ", "
            Case eAddressFormatSeparator.NEW_LINE
                mySeparator = "<br />"
        End Select

        Dim myReturn As String = String.Empty

        If Not String.IsNullOrEmpty(_Address.AdCompany) Then
            myReturn &= _Address.AdCompany
        End If

        ' A separator follows each section only when something has already been written and it
        ' does not already end with a separator, so empty sections never produce doubled
        ' separators.
        If Not String.IsNullOrWhiteSpace(myReturn) AndAlso Not myReturn.EndsWith(mySeparator) Then
            myReturn &= mySeparator
        End If

        If Not String.IsNullOrEmpty(_Address.AdName) Then
            ' The title is placed before the name with a space, and only when the name itself is
            ' present.
            myReturn &= IIf(String.IsNullOrWhiteSpace(_Address.AdTitle), _
                String.Empty, _Address.AdTitle & " ") & _Address.AdName
        End If

        If Not String.IsNullOrWhiteSpace(myReturn) AndAlso Not myReturn.EndsWith(mySeparator) Then
            myReturn &= mySeparator
        End If

        If Not String.IsNullOrWhiteSpace(_Address.AdStreet) Then
            myReturn &= _Address.AdStreet
        End If

        If Not String.IsNullOrWhiteSpace(_Address.AdStreetNr) Then
            ' The house number is joined to the street with a space, or stands alone when there is
            ' no street.
            myReturn &= IIf(String.IsNullOrEmpty(_Address.AdStreet), _
                String.Empty, " ") & _Address.AdStreetNr
        End If

        If Not String.IsNullOrWhiteSpace(_Address.AdStreetNrAdd) Then
            ' An addition to the house number is joined with a backslash, so "Main St", "5", "a"
            ' becomes "Main St 5 \ a".
            If Not myReturn.EndsWith(" ") Then myReturn &= " "
            myReturn &= "\ " & _Address.AdStreetNrAdd
        End If

        If Not String.IsNullOrWhiteSpace(myReturn) AndAlso Not myReturn.EndsWith(mySeparator) Then
            myReturn &= mySeparator
        End If

        If Not String.IsNullOrEmpty(_Address.AdPostalCode) Then
            myReturn &= _Address.AdPostalCode
        End If

        If Not String.IsNullOrEmpty(_Address.AdCity) Then
            myReturn &= IIf(String.IsNullOrEmpty(_Address.AdPostalCode), _
                String.Empty, " ") & _Address.AdCity
        End If

        If Not String.IsNullOrWhiteSpace(myReturn) AndAlso Not myReturn.EndsWith(mySeparator) Then
            myReturn &= mySeparator
        End If

        If Not String.IsNullOrEmpty(_Address.AdCountry) Then
            myReturn &= _Address.AdCountry
        End If

        If Not String.IsNullOrWhiteSpace(myReturn) AndAlso Not myReturn.EndsWith(mySeparator) Then
            myReturn &= mySeparator
        End If

        If Not String.IsNullOrEmpty(_Address.AdVatNr) Then
            myReturn &= _Address.AdVatNr
        End If

        If Not String.IsNullOrWhiteSpace(myReturn) AndAlso Not myReturn.EndsWith(mySeparator) Then
            myReturn &= mySeparator
        End If

        If Not String.IsNullOrEmpty(_Address.AdEMail) Then
            myReturn &= _Address.AdEMail
        End If

        If Not String.IsNullOrWhiteSpace(myReturn) AndAlso Not myReturn.EndsWith(mySeparator) Then
            myReturn &= mySeparator
        End If

        If Not String.IsNullOrEmpty(_Address.AdPhoneNr) Then
            myReturn &= _Address.AdPhoneNr
        End If

        ' Results shorter than four characters, such as a lone "A, ", are treated as empty.
        If myReturn.Length < 4 Then myReturn = String.Empty

        ' Trimming turns ", " at the end into "," and the separator is trimmed the same way so the
        ' two still match.
        myReturn = myReturn.Trim
        mySeparator = mySeparator.Trim

        ' For example, only street "Main St", number "5" and city "Town" give "Main St 5, Town,"
        ' after trimming. With the flag set, the trailing "," is removed to give "Main St 5,
        ' Town".
        If _RemoveSeparatorFromEnd = True AndAlso myReturn.EndsWith(mySeparator) Then
            myReturn = myReturn.Substring(0, myReturn.Length - mySeparator.Length)
        End If

        Return myReturn

    End Function

#End Region

End Class

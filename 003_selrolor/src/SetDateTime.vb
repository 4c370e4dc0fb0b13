Imports System.Runtime.InteropServices

''' <summary>
''' Sets the Windows system clock (kernel32 SetSystemTime, in UTC).
''' </summary>
Friend Class SetDateTime

    <StructLayout(LayoutKind.Sequential)>
    Private Structure SYSTEMTIME
        Public wYear As Short
        Public wMonth As Short
        Public wDayOfWeek As Short
        Public wDay As Short
        Public wHour As Short
        Public wMinute As Short
        Public wSecond As Short
        Public wMilliseconds As Short
    End Structure

    <DllImport("kernel32.dll", SetLastError:=True)>
    Private Shared Function SetSystemTime(ByRef _Time As SYSTEMTIME) As Boolean
    End Function

    ''' <summary>
    ''' Throws when the clock cannot be set; under Mono there is no kernel32, so it always throws.
    ''' </summary>
    Friend Shared Sub UpdateSystemTime(_Date As Date)
        Dim utc As Date = _Date.ToUniversalTime
        Dim time As New SYSTEMTIME With {.wYear = utc.Year, .wMonth = utc.Month, .wDayOfWeek = utc.DayOfWeek, .wDay = utc.Day,
            .wHour = utc.Hour, .wMinute = utc.Minute, .wSecond = utc.Second, .wMilliseconds = utc.Millisecond}
        If Not SetSystemTime(time) Then Throw New ComponentModel.Win32Exception(Marshal.GetLastWin32Error)
    End Sub

End Class

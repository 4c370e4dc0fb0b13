' Stand-in data of the order web service: App_Data/seed.xml, loaded once and then changed in memory.
Imports System.Web.Hosting
Imports System.Xml.Serialization

<XmlRoot("Seed")>
Public Class Seed

    Public Class User
        <XmlAttribute> Public Name As String
        <XmlAttribute> Public Password As String
    End Class

    Public Users As New List(Of User)
    Public Orders As New List(Of CLASS_OrdersMin)
    Public Times As New List(Of CLASS_OrdLocationTimes)
    Public Commands As New List(Of String)
    Public Version As New CLASS_VersionInfo

    Friend Sessions As New HashSet(Of String)
    Friend Hidden As New HashSet(Of String)
    Friend DayTimes As New Dictionary(Of Date, CLASS_OrdLocationTimes)
    Friend Blocks As New List(Of CLASS_ResBlocked)

    Friend Shared ReadOnly Data As Seed = Load()

    ''' <summary>
    ''' Dates in the file count from 1/1/2000 00:00, which stands for the minute of loading; earlier
    ''' years (unset dates) stay as they are. RelPropertiesMin of the file becomes OmPropertiesMin.
    ''' </summary>
    Private Shared Function Load() As Seed
        Dim s As Seed = SerializationEx.XmlStringToObject(New Seed, IO.File.ReadAllText(HostingEnvironment.MapPath("~/App_Data/seed.xml")))
        Dim shift As TimeSpan = Date.Today.AddMinutes(Math.Floor(Date.Now.TimeOfDay.TotalMinutes)) - #1/1/2000#
        Dim Move = Function(d As Date) If(d.Year < 1999, d, d + shift)
        For Each o In s.Orders
            o.OmCustStampDate = Move(o.OmCustStampDate)
            o.OmCustTime = Move(o.OmCustTime)
            o.OmTimeRestaurant = Move(o.OmTimeRestaurant)
            If o.RelPropertiesMin IsNot Nothing Then o.OmPropertiesMin = SerializationEx.ObjectToXmlString(o.RelPropertiesMin)
            o.RelPropertiesMin = Nothing
        Next
        Return s
    End Function

End Class

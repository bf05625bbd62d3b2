' Stand-in for Google.Apis.Calendar.v3 (package not served): the members src/CalGoogle.vb calls. Calendars and
' events are read from a local store folder: %VELRINIX_GCAL_STORE%, else <LocalApplicationData>/VelriNix/GoogleCalendar.
'   calendars.xml : <calendars><calendar id="..." summary="..." location="..." timeZone="..."/></calendars>
'   events_<id>.xml : <events><event summary="..." start="2024-05-06T10:00" end="2024-05-06T11:00"/>
'                     <event summary="..." start="2024-05-07"/> (a date alone is an all-day event)</events>
' Sign-in stays with the real Google.Apis.Auth; no network is used here.
Imports System.Globalization
Imports System.IO
Imports Google.Apis.Calendar.v3.Data

Namespace Global.Google.Apis.Calendar.v3

    Public Class CalendarService
        Public Class Scope
            Public Const Calendar As String = "https://www.googleapis.com/auth/calendar"
        End Class

        Public ReadOnly Property CalendarList As New CalendarListResource
        Public ReadOnly Property Events As New EventsResource

        ''' <summary>
        ''' The initializer, with its credential and application name, is ignored here, while the
        ''' library uses it to send each request.
        ''' </summary>
        Public Sub New(initializer As Global.Google.Apis.Services.BaseClientService.Initializer)
        End Sub

        Friend Shared Function StoreFile(name As String) As XDocument
            Dim dir = Environment.GetEnvironmentVariable("VELRINIX_GCAL_STORE")
            If String.IsNullOrEmpty(dir) Then dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "VelriNix", "GoogleCalendar")
            Dim f = Path.Combine(dir, name)
            ' A missing store file yields no entries, so an unknown calendar id gives an empty
            ' list, where the service fails with a not-found error.
            If Not File.Exists(f) Then Return New XDocument(New XElement("none"))
            Return XDocument.Load(f)
        End Function
    End Class

    Public Class CalendarListResource
        Public Function List() As ListRequest
            Return New ListRequest
        End Function

        Public Class ListRequest
            Public Function Execute() As CalendarList
                Dim r As New CalendarList
                For Each c In CalendarService.StoreFile("calendars.xml").Root.Elements("calendar")
                    r.Items.Add(New CalendarListEntry With {.Id = c.@id, .Summary = c.@summary, .Location = c.@location, .TimeZone = c.@timeZone})
                Next
                Return r
            End Function
        End Class
    End Class

    Public Class EventsResource
        Public Function List(calendarId As String) As ListRequest
            Return New ListRequest With {.CalendarId = calendarId}
        End Function

        Public Class ListRequest
            Public Property CalendarId As String
            Public Property MaxResults As Integer?
            Public Property TimeMin As DateTime?
            Public Property TimeMax As DateTime?

            ' As the service: TimeMin bounds the event end, TimeMax the event start (both exclusive).
            Public Function Execute() As Events
                Dim all As New List(Of [Event])
                For Each x In CalendarService.StoreFile("events_" & CalendarId & ".xml").Root.Elements("event")
                    Dim ev As New [Event] With {.Summary = x.@summary, .Start = When_(x.@start), .[End] = When_(If(x.@end, x.@start))}
                    If ev.Start Is Nothing Then Continue For
                    Dim s = ev.Start.At, e = ev.End.At
                    If ev.Start.Date IsNot Nothing AndAlso x.@end Is Nothing Then e = s.AddDays(1)
                    If TimeMin.HasValue AndAlso e <= TimeMin.Value Then Continue For
                    If TimeMax.HasValue AndAlso s >= TimeMax.Value Then Continue For
                    all.Add(ev)
                Next
                Dim r As New Events
                ' Results are sorted by start here, while the service leaves the order unspecified
                ' unless OrderBy is set; no NextPageToken is given, so the list ends after
                ' MaxResults.
                For Each ev In all.OrderBy(Function(v) v.Start.At).Take(If(MaxResults, 250))
                    r.Items.Add(ev)
                Next
                Return r
            End Function

            Private Shared Function When_(t As String) As EventDateTime
                If String.IsNullOrEmpty(t) Then Return Nothing
                Dim d = DateTime.Parse(t, CultureInfo.InvariantCulture)
                If t.Contains("T") Then Return New EventDateTime With {.DateTime = d}
                Return New EventDateTime With {.Date = d.ToString("yyyy-MM-dd")}
            End Function
        End Class
    End Class

End Namespace

Namespace Global.Google.Apis.Calendar.v3.Data

    Public Class CalendarList
        Public ReadOnly Property Items As IList(Of CalendarListEntry) = New List(Of CalendarListEntry)
    End Class

    Public Class CalendarListEntry
        Public Property Id As String
        Public Property Summary As String
        Public Property Location As String
        Public Property TimeZone As String
    End Class

    Public Class Events
        Public ReadOnly Property Items As IList(Of [Event]) = New List(Of [Event])
    End Class

    Public Class [Event]
        Public Property Summary As String
        Public Property Start As EventDateTime
        Public Property [End] As EventDateTime
    End Class

    Public Class EventDateTime
        ''' <summary>"yyyy-MM-dd" for an all-day event, else Nothing.</summary>
        Public Property [Date] As String
        Public Property DateTime As Global.System.DateTime?

        Friend ReadOnly Property At As Global.System.DateTime
            Get
                If Me.DateTime.HasValue Then Return Me.DateTime.Value
                Return Global.System.DateTime.ParseExact([Date], "yyyy-MM-dd", CultureInfo.InvariantCulture)
            End Get
        End Property
    End Class

End Namespace

' Reads calendars and events from Google Calendar through its .NET client. Both public functions
' run Auth first. Auth checks the account setting and the client secrets file, obtains an OAuth
' user credential and replaces the shared service. GetcalendarList fills a combo box with calendar
' titles. GetEvents finds the calendar whose title matches the GoogleCalname setting and copies
' the titles of its coming events into caleventsDistant.
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Services
Imports Google.Apis.Util.Store
Imports System.IO
Imports System.Threading

Public Class CalGoogle

    Private Shared service As CalendarService
    Private Shared scopes As IList(Of String) = New List(Of String)()
    Public Shared calevents As New List(Of String)

    Private Shared calName As String
    Private Shared username As String

    Private Shared Sub DisplayList(list As IList(Of CalendarListEntry))
        Console.WriteLine("Lists of calendars:")
        For Each entry As CalendarListEntry In list
            Console.WriteLine(entry.Summary & ". Location: " & entry.Location & ", TimeZone: " & entry.TimeZone)
        Next
    End Sub

    ''' <summary>
    ''' Needs a valid email in GoogleUsername and the client secrets file velrinix.vc in the
    ''' working directory. Tokens are kept in the "VelriNix" FileDataStore, so consent is asked
    ''' only when none is stored.
    ''' </summary>
    Private Shared Function Auth() As Boolean
        Try
            Dim username As String = settings.GetValue_settings("GoogleUsername")

            ' Or evaluates both sides, so IsEmail also runs on an empty name.
            If username = "" Or Not IsEmail(username) Then
                log("L'identifiant du compte Google n'est pas un identifiant valide.")
                Return False
            End If

            Dim filename As String = "velrinix.vc"

            If Not My.Computer.FileSystem.FileExists(filename) Then
                log("Le fichier json n'existe pas !")
                Return False
            End If

            ' scopes is shared, so this check keeps repeated calls from adding the same scope
            ' twice.
            If Not scopes.Contains(CalendarService.Scope.Calendar) Then scopes.Add(CalendarService.Scope.Calendar)

            Dim credential As UserCredential

            ' The False argument places the token folder under the user's application data folder
            ' instead of treating the name as a full path.
            Using steam = New FileStream(filename, FileMode.Open, FileAccess.Read)
                ' .Result blocks the calling thread until authorization completes; any failure
                ' surfaces as an exception caught below.
                credential = GoogleWebAuthorizationBroker.AuthorizeAsync(
                    GoogleClientSecrets.Load(steam).Secrets, scopes, username, CancellationToken.None,
                    New FileDataStore("VelriNix", False)).Result
            End Using

            Dim init = New BaseClientService.Initializer()
            init.HttpClientInitializer = credential
            init.ApplicationName = "VB.NET Calendar Sample"

            service = New CalendarService(init)
            Return True

        Catch ex As Exception
            log("Erreur lors de la tentative d'authentification (Message : " & ex.Message & ")")
            Return False
        End Try
    End Function

    Public Shared Function GetcalendarList(Mycombo As ComboBox) As Boolean

        If Not Auth() Then
            log("Echec Authentification. Connexion à Google impossible")
            Return False
        End If

        ' Exceptions from this call are not caught here and reach the caller.
        Dim list = service.CalendarList.List().Execute.Items
        Mycombo.Items.Clear()

        For Each entry As CalendarListEntry In list
            Mycombo.Items.Add(entry.Summary)
        Next

        Return True
    End Function

    Public Shared Function GetEvents(day As Integer) As Boolean
        If Not Auth() Then
            log("Echec Authentification. Connexion à Google impossible")
            Return False
        End If

        Dim calendarlist As IList(Of CalendarListEntry)
        calendarlist = service.CalendarList.List().Execute.Items

        Dim found = False
        Dim calarray(0) As String
        Dim calid As CalendarListEntry

        Dim calName As String = settings.GetValue_settings("GoogleCalname")


        ' The loop does not stop at a match, so with duplicate titles the last wins; titles
        ' compare exactly, case included.
        For Each entry As CalendarListEntry In calendarlist
            If calName = entry.Summary Then
                calid = entry
                found = True
            End If
        Next

        If found = False Then
            log("Le nom du calendrier /" & calName & "/ n'est pas un calendrier valide.")
            Return False
        End If

        Dim request As EventsResource.ListRequest = service.Events.List(calid.Id)
        request.MaxResults = 100
        ' The window starts at the current moment; day = 1 ends it at 23:59 today, any other value
        ' at now plus that many days, with at most 100 results.
        request.TimeMin = Now
        If day = 1 Then
            request.TimeMax = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, 23, 59, 0)
        Else
            request.TimeMax = Now.AddDays(day)
        End If

        ' NOW invoke the list method to fetch the events.

        calevents.Clear()
        caleventsDistant.Clear()

        For Each event_ As [Event] In request.Execute().Items

            Dim eventDateTimeString As String = "Unspecified"
            If event_.Start IsNot Nothing Then
                If event_.Start.Date IsNot Nothing Then
                    eventDateTimeString = event_.Start.Date.ToString

                End If
            End If
            ' Each event adds only its title, in the order the service returns them.
            caleventsDistant.Add(event_.Summary)

        Next

        Return True

    End Function
End Class

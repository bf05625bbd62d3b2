' Queries a REST calendar service over HTTP with Basic credentials and reads its XML replies.
' Shared fields hold the key, account, group and calendar taken from settings. Both public
' functions call Initialize first, so they always use the current settings. geteventClicRDV builds
' a vevents query over a one-day or one-month window and copies each text element into
' caleventsDistant. request_ sends any GET path and returns the content of one named element.
' Failures are logged and reported through the return value, not thrown.
Imports System.Xml
Imports System.Net
Imports System.Text
Imports System.IO

Public Class CalClicRDV

    Private Shared apikey As String = settings.GetValue_settings("clicRDV_APIKey")
    Private Shared user As String = settings.GetValue_settings("clicRDV_user")
    Private Shared pwd As String = settings.GetValue_settings("clicRDV_passw")
    Private Shared groupid As String = settings.GetValue_settings("clicRDV_groupid")
    Private Shared calendarid As String = settings.GetValue_settings("clicRDV_calendarid")
 
    ''' <summary>
    ''' Read from application settings rather than the settings lookup, so Initialize does not
    ''' refresh it; every request path is appended to it.
    ''' </summary>
    Private Shared baseUrl As String = My.Settings.urlClicRDV

    Public Shared Sub Initialize()
        apikey = settings.GetValue_settings("clicRDV_APIKey")
        user = settings.GetValue_settings("clicRDV_user")
        pwd = settings.GetValue_settings("clicRDV_passw")
        groupid = settings.GetValue_settings("clicRDV_groupid")
        calendarid = settings.GetValue_settings("clicRDV_calendarid")
    End Sub

    ''' <summary>
    ''' Recuperation des evenements clicrdv
    ''' Uniquement pour 1 jour
    ''' </summary>
    ''' <param name="day">Si day = 1 pour aujourd'hui sinon une date</param>
    Public Shared Function geteventClicRDV(day As Integer) As Boolean
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing

        Dim dd As DateTime
        Dim ds As DateTime
        Dim de As DateTime


        ' One captured moment anchors all three bounds, so they stay consistent while the method
        ' runs.
        Dim code As DateTime = Now

        Dim start As String
        Dim stop_ As String
        Dim ends As String

        Try
            Initialize()

            Dim url As String = baseUrl & "/groups/" & groupid & "/vevents?"

            url = url & "calendar_id=" & calendarid & "&"

            ' The window opens one hour before now; the one-day end is now plus 24 hours and the
            ' monthly end is one month ahead minus an hour.
            dd = code.AddHours(-1)
            ds = code.AddDays(1)

            de = code.AddMonths(1)
            de = de.AddHours(-1)

            ' Single-letter d, H, m and s drop leading zeros, so 9:05:03 on day 7 gives a day of 7
            ' and a time of 9:5:3; the space becomes %20 to fit in the query.
            start = Format(dd, "yyyy-MM-d H:m:s").Replace(" ", "%20")
            stop_ = Format(ds, "yyyy-MM-d H:m:s").Replace(" ", "%20")
            ends = Format(de, "yyyy-MM-d H:m:s").Replace(" ", "%20")

            ' Any value other than 1 selects the monthly window; the number itself does not set
            ' its length.
            If day = 1 Then ' Pour 1 jour          
                url = url & "start=" & start & "&end=" & stop_
            Else ' Pour 1 mois
                url = url & "start=" & start & "&end=" & ends
            End If

            url = url & "&deleted=false"

            ' The bounds are already encoded, so this pass only affects spaces in the base URL or
            ' identifiers.
            url = url.Replace(" ", "%20")

            ' The key goes last so the console echo below can cut at its marker and print ***
            ' instead.
            url = url & "&format=xml&sort=start&results=all&apikey=" & apikey

            Console.WriteLine(url.Substring(0, url.LastIndexOf("&apikey=")) & "&apikey=***")

            request = DirectCast(WebRequest.Create(url), HttpWebRequest)

            request.PreAuthenticate = True
            request.AuthenticationLevel = Net.Security.AuthenticationLevel.MutualAuthRequested
            ' The header is built by hand from user:pwd in the system default encoding and sent
            ' with the first request instead of waiting for a challenge.
            Dim auth As String = Convert.ToBase64String(Encoding.Default.GetBytes(user + ":" + pwd))
            request.Headers.Add("Authorization", "Basic " + auth)

            response = DirectCast(request.GetResponse(), HttpWebResponse)
            'Now loading the request data
            Dim reader As New StreamReader(response.GetResponseStream())
            'Storing the data from the response into a variable
            Dim xml As String = reader.ReadToEnd()

            'Loading the xml data
            Dim settings As New XmlReaderSettings()
            settings.ProhibitDtd = False
            settings.ValidationType = ValidationType.DTD
            settings.XmlResolver = Nothing

            Cursor.Current = Cursors.WaitCursor

            Dim list1 As New List(Of String)()
            Dim list2 As New List(Of String)()
            Dim list3 As New List(Of String)()
            Dim list4 As New List(Of String)()
            Dim list5 As New List(Of String)()

            ' Emptied only once the reply is in hand: a failed connection keeps the previous
            ' events, while a parse error midway leaves a partial list.
            caleventsDistant.Clear()

            Using WW As XmlReader =
                    XmlReader.Create(New StringReader(xml), settings)
                While WW.Read

                    ' Names match at any depth; ReadString returns the element's text and advances
                    ' the reader.
                    If WW.Name = "text" Then
                        caleventsDistant.Add(WW.ReadString.ToString)
                    End If
                    If WW.Name = "created-at" Then
                        list2.Add(WW.ReadString.ToString)
                    End If

                    If WW.Name = "start" Then
                        list3.Add(WW.ReadString.ToString)
                    End If

                    If WW.Name = "deleted" Then
                        list1.Add(WW.ReadString.ToString)
                    End If

                    If WW.Name = "updated-at" Then
                        list4.Add(WW.ReadString.ToString)
                    End If

                    If WW.Name = "from-web" Then
                        list5.Add(WW.ReadString.ToString)
                    End If

                End While
            End Using

            Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception
            log("[ClicRDV] La connexion a clicRDV a échoué. Erreur : " + ex.Message)
            Return False

        Finally
            ' response stays Nothing when GetResponse threw, so this check avoids a second
            ' exception inside Finally.
            If response IsNot Nothing Then
                response.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Cuts fixed positions from an ISO-like timestamp: year 0-3, month 5-6, day 8-9, hour two
    ''' characters after T, minute three further; ...T14:30 yields à 14:30, and too short a string
    ''' yields format non reconnu.
    ''' </summary>
    Private Shared Function convertDate(sdate As String) As String
        Dim annee As String
        Dim mois As String
        Dim jour As String
        Dim heure As String
        Dim minute As String
        Dim myshortdate As String

        Try
            annee = sdate.Substring(0, 4)
            jour = sdate.Substring(8, 2)
            mois = sdate.Substring(5, 2)

            ' Without a T, IndexOf returns -1 and the hour and minute come from positions 0 and 3
            ' without raising an error.
            heure = sdate.Substring(sdate.IndexOf("T") + 1, 2)
            minute = sdate.Substring(sdate.IndexOf("T") + 4, 2)

            myshortdate = "le " & jour & "/" & mois & "/" & annee & " à " & heure & ":" & minute

            Return myshortdate

        Catch ex As Exception
            Return "format non reconnu"
        End Try

    End Function

    ''' <summary>
    ''' Query permet l'envoi d'une requete GET via l'api de clicRDV
    ''' </summary>
    ''' <param name="urlRequest">Requete GET sans le préfix : /api/v1</param>
    Public Shared Function request_(urlRequest As String, noeud As String, Optional api As String = "") As String

        ' Returns the text of the last element named noeud, since each match overwrites myrep;
        ' urlRequest is joined directly to baseUrl and must carry no query string, because
        ' ?format= follows it.
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing

        Try
            Initialize()

            If api = "" Then
                api = apikey
            End If

            Dim url As String = baseUrl & urlRequest

            url = url & "?format=xml&apikey=" & api

            request = DirectCast(WebRequest.Create(url), HttpWebRequest)

            request.PreAuthenticate = True
            request.AuthenticationLevel = Net.Security.AuthenticationLevel.MutualAuthRequested
            Dim auth As String = Convert.ToBase64String(Encoding.Default.GetBytes(user + ":" + pwd))

            request.Headers.Add("Authorization", "Basic " + auth)

            response = DirectCast(request.GetResponse(), HttpWebResponse)
            'Now loading the request data
            Dim reader As New StreamReader(response.GetResponseStream())
            'Storing the data from the response into a variable
            Dim xml As String = reader.ReadToEnd()

            'Loading the xml data
            Dim settings As New XmlReaderSettings()
            settings.ProhibitDtd = False
            settings.ValidationType = ValidationType.DTD
            settings.XmlResolver = Nothing

            Dim myrep As String = ""

            Using WW As XmlReader = XmlReader.Create(New StringReader(xml), settings)
                While WW.Read()

                    If WW.Name = noeud Then
                        myrep = WW.ReadString
                    End If

                End While
            End Using

            Return myrep

        Catch ex As Exception
            log("[Request_clicRDV] erreur :" & ex.Message)
            Return ""

        Finally
            If response IsNot Nothing Then
                response.Close()
            End If
        End Try

    End Function

End Class

' Fetches appointments from a JSON service and turns them into patient names. geteventClicRDV
' picks the date range and calls request for the raw reply. It then clears caleventsDistant and
' adds one entry per patient. request reads the doctor, practice and credential settings on every
' call. It returns an empty string on any HTTP failure, and the caller treats that as no data.
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports System.Net

Public Class CalDokiliko

    ''' <summary>
    ''' Acquisition des rendez-vous Dokiliko
    ''' </summary>
    ''' <param name="day">Si day = 1 pour aujourd'hui sinon day jours</param>
    Public Shared Function geteventClicRDV(day As Integer) As Boolean
        Dim data As String = ""
        If day = 1 Then
            data = request(True)
        Else
            data = request(False, day)
        End If

        ' Catches the empty string returned on failure, leaving caleventsDistant untouched.
        If data.Length <= 1 Then Return False

        'Processing JSon
        Try
            Dim rawresp As String = data
            Dim rep As JObject = JObject.Parse(data)
            Dim jlist = New List(Of JToken)(rep.Children)
            Dim resultat As String = ""

            ' The list is cleared first, as the other calendars do, then each patient is added as
            ' lastname then firstname.
            caleventsDistant.Clear()
            ' Only the top-level patients property is read; a patient entry that is not an object
            ' throws, giving False after a partial fill.
            For Each item As JProperty In jlist
                item.CreateReader()

                Select Case item.Name

                    Case "patients"

                        For Each el As JObject In item.Values

                            Dim name As String = el.Item("firstname")
                            Dim prenom As String = el.Item("lastname")
                            caleventsDistant.Add(prenom & " " & name)
                            resultat = resultat & prenom & " " & name & vbNewLine

                        Next
                End Select
            Next


            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Acquisition à J-1 du mois en cours
    ''' </summary>
    Public Shared Function request(daynow As Boolean, Optional day As Integer = 1) As String
        Dim doctor_ID As String = settings.GetValue_settings("dokiliko_doctorID")
        Dim practice_ID As String = settings.GetValue_settings("dokiliko_PracticeID")
        Dim login As String = settings.GetValue_settings("dokiliko_login")
        Dim passw As String = settings.GetValue_settings("dokiliko_password")

        ' This is today's date except in the first hour after midnight, when subtracting an hour
        ' gives the previous day.
        Dim date1 As String = Format(Now.AddHours(-1), "yyyy-MM-dd")
        Dim date2 As String = Format(Now.AddDays(day), "yyyy-MM-dd")

        Dim duree As String = ""

        ' With daynow both bounds are today; otherwise the range ends day days ahead, so day = 7
        ' starting on day 10 ends on day 17.
        If daynow = True Then

            duree = "&begin=" & Format(Now, "yyyy-MM-dd") & "&end=" & Format(Now, "yyyy-MM-dd")

        Else
            duree = "&begin=" & date1 & "&end=" & date2

        End If

        Dim httpRequest As HttpWebRequest = TryCast(WebRequest.Create(My.Settings.urlDokiliko & "?doctorId=" _
                                        & doctor_ID _
                                        & "&practiceId=" _
                                        & practice_ID _
                                        & duree), HttpWebRequest)

        ' header for login and password
        httpRequest.Method = "GET"
        ' Login and password travel as two custom headers, each Base64 encoded separately in the
        ' system default encoding.
        Dim login_encoded As String = Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(login))
        Dim passw_encoded As String = Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(passw))
        httpRequest.Headers.Add("login", login_encoded)
        httpRequest.Headers.Add("password", passw_encoded)

        httpRequest.ContentLength = 0
        Try
            ' get response
            Dim response As String
            ' Non-success status codes make GetResponse throw; the Catch turns that into an empty
            ' string.
            Using webresp As HttpWebResponse = TryCast(httpRequest.GetResponse(), HttpWebResponse)
                Using reader As New System.IO.StreamReader(webresp.GetResponseStream())
                    response = reader.ReadToEnd()
                End Using
            End Using

            Console.WriteLine(response)
            Return response

        Catch ex As Exception
            Return ""

        End Try

    End Function

End Class

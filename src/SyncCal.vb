''' <summary>
''' Fills the shared ClassVelriNix.caleventsDistant list from each enabled calendar source, in the
''' order Dokiliko, Outlook, then Google. Each source overwrites typeCalendrier and output, so both
''' reflect only the last enabled source. The result is True only when that source succeeded and the
''' list holds at least one event.
''' </summary>
Public Class SyncCal

    Public Shared Function getEvents(ByVal daylong As Integer) As Boolean
        Dim output As Boolean = False

        ' Cleared first so events from an earlier call are not counted.
        Call ClassVelriNix.caleventsDistant.Clear()

        If My.Settings.SyncOutlook = False And My.Settings.SyncDokiliko = False And My.Settings.SyncGCal = False Then
            ClassVelriNix.typeCalendrier = "Aucun Calendrier distant"

            Return False
        End If


        If My.Settings.SyncDokiliko = True Then
            ClassVelriNix.typeCalendrier = "Agenda Dokiliko"

            If CalDokiliko.geteventClicRDV(daylong) = True Then
                output = True
            Else
                output = False
            End If
        End If


        ''OUTLOOK
        Try
            If My.Settings.SyncOutlook = True Then
                ClassVelriNix.typeCalendrier = "Agenda Outlook"

                If CalOutlook.geteventOutlook(daylong) = True Then
                    output = True
                Else
                    output = False
                End If

            End If

        Catch ex As Exception
            output = False
            ClassVelriNix.log("SyncCal n'a pas pu se connecter à Outlook. MS Outlook est indisponible.")
        End Try

        ''GOOGLE CALENDAR
        If My.Settings.SyncGCal = True Then
            ClassVelriNix.typeCalendrier = "Agenda Google Calendar"

            If CalGoogle.GetEvents(daylong) = True Then
                output = True
            Else
                output = False
            End If
        End If

        ' For example, if Dokiliko succeeds and Google fails, output is False and the message
        ' names Google Calendar.
        If output = False Then
            MsgBox("Je n'ai pas pu accéder à votre " + ClassVelriNix.typeCalendrier, vbExclamation, "Connexion à votre agenda distant impossible")
            Return False
        End If


        ' A successful source can still return no events, which also counts as failure.
        If ClassVelriNix.caleventsDistant.Count = 0 Then
            MsgBox("Votre " + ClassVelriNix.typeCalendrier + " n'a retourné aucun rendez-vous ou évènement.", MsgBoxStyle.Information, "Connexion à votre agenda")
            Return False
        End If


        Return True
    End Function


End Class

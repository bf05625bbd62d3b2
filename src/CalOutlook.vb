' Reads upcoming Outlook calendar appointments and copies their subjects into the shared list
' ClassVelriNix.caleventsDistant. geteventOutlook first calls GetProcess to check that an Outlook
' process is running. It then opens the default calendar through the active explorer's session,
' limits items to a date window and walks them in start order. Failures are logged through
' ClassVelriNix.log and returned as False instead of being thrown.
Imports Microsoft.Office.Interop.Outlook
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class CalOutlook
    ''' <summary>
    ''' Returns True when at least one running process has the given name; any exception is logged
    ''' and counted as not found.
    ''' </summary>
    Private Shared Function GetProcess(ByVal sProcessName As String) As Boolean
        Dim bVal As Boolean
        Try
            Dim aryProcess() As System.Diagnostics.Process
            aryProcess = System.Diagnostics.Process.GetProcessesByName(sProcessName)
            If aryProcess.Length > 0 Then
                bVal = True
            Else
                bVal = False
            End If
        Catch ex As Exception
            ClassVelriNix.log("[GetProcess] Erreur " & ex.Message)
            bVal = False
        End Try
        Return bVal
    End Function
    Public Shared Function geteventOutlook(ByVal day As Integer) As Boolean

        ' on verifie que le programme outlook soit lancé
        Try
            ' Without a running Outlook the method returns False here and leaves the shared list
            ' untouched.
            If GetProcess("Outlook") = False Then
                ClassVelriNix.log("Le processus Outlook n'a pas été détecté. Probablement qu'il n'est pas lancé ou pas installé.")
                Return False
            End If
            ' preparation agenda outlook
            Dim apt As AppointmentItem = Nothing
            Dim outlookApp As New Outlook.Application()
            Dim calFolder As Outlook.Folder = CType(outlookApp.ActiveExplorer().Session.GetDefaultFolder(OlDefaultFolders.olFolderCalendar), Outlook.Folder)
            Dim startDate As DateTime
            Dim endDate As DateTime
            ' For day = 3 at 10:00 the window ends at 10:00 three days later; a day of 1, 0 or
            ' less only covers the rest of today up to 23:59.
            If (day > 1) Then
                startDate = Now
                endDate = Now.AddDays(day)
            Else
                startDate = Now
                endDate = New DateTime(Now.Year, Now.Month, Now.Day, 23, 59, 0)
            End If
            ' Dates use the current culture's general short format, and an item matches only if it
            ' both starts and ends inside the window.
            Dim filter As String = "[Start] >= '" & startDate.ToString("g") & "' AND [End] <= '" & endDate.ToString("g") & "'"
            Dim calItems As Outlook.Items = calFolder.Items.Restrict(filter)
            calItems.Sort("[Start]")
            ' Sort comes before IncludeRecurrences, which is the order Outlook needs to expand
            ' recurring occurrences.
            calItems.IncludeRecurrences = True
            apt = CType(calItems.Find(filter), AppointmentItem)
            ClassVelriNix.caleventsDistant.Clear()
            ' Find and FindNext walk the restricted, sorted items and add each subject in start
            ' order until FindNext returns Nothing.
            While apt IsNot Nothing
                Dim sbOutput As New System.Text.StringBuilder()
                sbOutput.AppendLine(apt.Subject)
                sbOutput.AppendLine("Start: " & apt.Start)
                sbOutput.AppendLine("End: " & apt.End)
                ClassVelriNix.caleventsDistant.Add(apt.Subject)
                apt = CType(calItems.FindNext(), AppointmentItem)
            End While

            ' on renvoie vrai, si rien n'a déclanché une erreur 
            Return True
        Catch ex As Exception
            ClassVelriNix.log("[Outlook Calendar] La connexion à l'agenda Outlook a échoué. Erreur : " & ex.Message)
            Return False
        End Try
    End Function
End Class

' Remote calendars (Outlook, Google, Dokiliko, ClicRDV) and the active-patients manager Form_CleanFA,
' Outlook contacts, the questionnaire link window; against the stand-ins (stubs/Outlook, stubs/Google, stubs/Server).
Imports Google.Apis.Auth.OAuth2.Responses
Imports Google.Apis.Util.Store
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Checks which active patients the file-active window lists and which remote calendar reader it
''' uses, on a fixed roster of six patients. OpenPractice seeds the roster, each with one past
''' session. FileActive opens the window through a Dialogs predicate, reads the grid, runs the
''' test's own steps and closes it. ClosePractice clears every sync flag, so each test switches on
''' at most one calendar. Calendar data is prepared before the window opens: Outlook items in a
''' per-test folder, Google XML files, or the appointments file. With a calendar, the expected lists
''' keep active patients with no booking within 80 days; without one, active patients last seen more
''' than 30 days ago.
''' </summary>
Public Module Calendars
    Private Const Pwd = "agenda10"
    ' Nom|Prénom|Actif|days since the last session
    Private ReadOnly People As String() = {"Dupont|Jean|1|10", "Martin|Marie|1|40", "Durand|Paul|1|5", "Petit|Anne|1|31", "Bernard|Luc|0|50", "Leroy|Eva|1|30"}

    ' A practice file with these patients and sessions, opened in the working window.
    Private Sub OpenPractice(name As String)
        ' The file is opened before the loop because the inserts below go through SQL.connex on
        ' the file that is open.
        OpenWith(MakeVcb(name, Pwd), Pwd)
        For Each p In People
            Dim f = p.Split("|"c)
            ' Every patient gets the same mobile number, therapy 1 and a mail address built from
            ' the lower-cased first name; Actif goes in unquoted as 1 or 0.
            Global.VelriNix.SQL.connex("INSERT INTO PatientNew (Nom, Prenom, Actif, TelPort, eMail, therapie, DatePremConsult) VALUES ('" & f(0) & "', '" & f(1) & "', " & f(2) & ", '0611223344', '" & f(1).ToLower() & "@example.org', 1, #2024-01-15#)")
            ' max(PatientID) ties the session to the row just inserted, dated that many days
            ' before today. For the entry ending in 40, the last session is 40 days ago, and that
            ' is what the 30-day rule reads.
            Global.VelriNix.SQL.connex("INSERT INTO ConsultationNew (PatientID, DateConsult) SELECT max(PatientID), #" & Today.AddDays(-CInt(f(3))).ToString("yyyy-MM-dd") & "# FROM PatientNew")
        Next
    End Sub

    Private Sub ClosePractice()
        ' All three flags are cleared before closing, so a calendar switched on by one test is not
        ' used by the next; the no-calendar test expects the status to name no remote calendar.
        AppSettings.SyncOutlook = False : AppSettings.SyncGCal = False : AppSettings.SyncDokiliko = False
        ClosePracticeFile()
    End Sub

    ' Outils > Gestionnaire de File Active in the working window: returns the names listed; act runs while it is shown.
    Private Function FileActive(Optional act As Action(Of Form_CleanFA) = Nothing) As List(Of String)
        ' Set only inside the queued delegate, so it stays Nothing if no form ever passes the
        ' predicate.
        Dim listed As List(Of String) = Nothing
        ' The predicate is offered each form that appears. It declines any form that is not
        ' Form_CleanFA, and also the window itself while its third status label still holds its
        ' designer text.
        Dialogs.Add(Function(f)
                        Dim fa = TryCast(f, Form_CleanFA)
                        If fa Is Nothing OrElse fa.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3" Then Return False ' still loading
                        ' BeginInvoke queues the work on the window's thread, so it runs after the
                        ' predicate has returned and the window is live. The Finally closes the
                        ' window even when act throws, which lets the menu click below come back.
                        fa.BeginInvoke(Sub()
                                           Try
                                               listed = Names(fa)
                                               If act IsNot Nothing Then act(fa)
                                           Finally
                                               fa.Close()
                                           End Try
                                       End Sub)
                        Return True
                    End Function)
        ' listed is returned as soon as this click comes back, so the tests depend on the window
        ' having been read and closed by then.
        AppForms.Consultations.mnuFileActive.PerformClick()
        Return listed
    End Function

    Private Function Names(fa As Form_CleanFA) As List(Of String)
        ' Column 2 holds the "Nom Prénom" text; column 1 is the tick box the Outlook test clears.
        ' Rows come in grid order, and the expected lists are in name order.
        Return fa.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToList()
    End Function

    Private Function UseOutlookStore(name As String) As String
        Dim store = Path.Combine(Work, "outlook-" & name)
        ' Each test sends Outlook items to its own folder under Work, so items saved by one test
        ' are never seen by another; the Contacts and Inbox subfolders are read from here.
        Environment.SetEnvironmentVariable("VELRINIX_OUTLOOK_STORE", store)
        Return store
    End Function

    ' Dokiliko and ClicRDV answers of the web stand-in come from this file.
    Private Sub WriteAppointments()
        ' The bookings fall 2 hours, 10, 50 and 100 days from now. A 1-day query finds only the
        ' first, a 30-day query finds the first two, and the 80-day rule keeps the first three
        ' patients off the list.
        Dim booked = {Tuple.Create(Now.AddHours(2), "Dupont|Jean"), Tuple.Create(Now.AddDays(10), "Petit|Anne"), Tuple.Create(Now.AddDays(50), "Durand|Paul"), Tuple.Create(Now.AddDays(100), "Martin|Marie")}
        ' Each line is start|end|Nom|Prénom, with the end 45 minutes after the start; the
        ' invariant culture keeps this exact date form whatever the machine culture.
        File.WriteAllLines(Path.Combine(ServerData, "appointments.txt"), booked.Select(Function(b) b.Item1.ToString("yyyy-MM-dd HH:mm", Globalization.CultureInfo.InvariantCulture) & "|" & b.Item1.AddMinutes(45).ToString("yyyy-MM-dd HH:mm", Globalization.CultureInfo.InvariantCulture) & "|" & b.Item2))
    End Sub

    ' As Preferences' Dokiliko "save and test" button stores them.
    Private Sub SaveDokiliko(password As String)
        ' Each call passes the setting key, its value and a display label; the two Dokiliko tests
        ' differ only in the password.
        Global.VelriNix.settings.SetValue_settings("dokiliko_doctorID", "D42", "doctorID")
        Global.VelriNix.settings.SetValue_settings("dokiliko_PracticeID", "P7", "PracticeID")
        Global.VelriNix.settings.SetValue_settings("dokiliko_login", "doc@cab.example", "Login")
        Global.VelriNix.settings.SetValue_settings("dokiliko_password", password, "Mot de passe")
    End Sub

    <Fact> Public Sub FileActiveWithOutlookListsPatientsWithoutAppointmentAndClosesTicked()
        UseOutlookStore("fileactive")
        ' One patient is booked 5 days ahead and one 100 days ahead. Only the first booking is
        ' within 80 days, so only that patient is left off the list.
        For Each a In {Tuple.Create("Dupont Jean", 5), Tuple.Create("Durand Paul", 100)}
            Dim apt As Outlook.AppointmentItem = New Outlook.Application().CreateItem(Outlook.OlItemType.olAppointmentItem)
            apt.Subject = a.Item1 : apt.Start = Now.AddDays(a.Item2) : apt.End = apt.Start.AddMinutes(45) : apt.Save()
        Next
        Dim exe = Path.Combine(Work, "Outlook")          ' CalOutlook wants a running process named Outlook
        ' sleep is copied under the name Outlook and run for 600 seconds, so a process of that
        ' name exists; the Finally kills it.
        If Not File.Exists(exe) Then File.Copy("/bin/sleep", exe)
        Dim running = Process.Start(exe, "600")
        ' FichierMails is shared static state, so its path is saved here and put back in the
        ' Finally.
        Dim mails = ClassVelriNix.FichierMails
        ClassVelriNix.FichierMails = Path.Combine(Work, "mails_patients_out.txt")
        Dim demo = Spine.MainWindow().ModeDemoFullVersionToolStripMenuItem
        ' The same item is clicked again in the Finally to switch the mode back.
        demo.PerformClick()                               ' AdvancedUser: the mailing log is written
        OpenPractice("fileactive")
        AppSettings.SyncOutlook = True
        Try
            Dim status = "", after As List(Of String) = Nothing
            ' Two rows are unticked so the other two stay ticked. The update button closes the
            ' ticked patients, and the grid then holds only the two that stay active.
            Dim listed = FileActive(Sub(fa)
                                        status = fa.ToolStripStatusLabel1.Text
                                        For Each r As DataGridViewRow In fa.DataGridView1.Rows
                                            If r.Cells(2).Value = "Leroy Eva" Or r.Cells(2).Value = "Petit Anne" Then r.Cells(1).Value = False
                                        Next
                                        fa.Btn_UpdateFileActive.PerformClick()
                                        after = Names(fa)
                                    End Sub)
            Check(status = "Agenda Outlook", "Outlook used: " & status)
            ' The patients last seen 5 and 30 days ago are listed, though the 30-day rule would
            ' drop them. With Outlook only bookings decide, and the patient inserted inactive is
            ' never listed.
            Check(listed.SequenceEqual({"Durand Paul", "Leroy Eva", "Martin Marie", "Petit Anne"}), "no appointment within 80 days: " & String.Join(", ", listed))
            Check(after.SequenceEqual({"Leroy Eva", "Petit Anne"}), "the two left ticked are closed: " & String.Join(", ", after))
            ' The two closed here plus the patient inserted inactive make three inactive rows, in
            ' name order.
            Dim closed = Global.VelriNix.SQL.connex("SELECT Nom FROM PatientNew WHERE Actif=false ORDER BY Nom").Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0)))
            Check(closed.SequenceEqual({"Bernard", "Durand", "Martin"}), "inactive now: " & String.Join(", ", closed))
            Dim log = File.ReadAllLines(ClassVelriNix.FichierMails)
            ' The log has five lines. The third and fourth belong to the two patients just closed,
            ' in name order, each line starting with the mail address.
            Check(log.Length = 5 And log(2).StartsWith("paul@example.org,M. Durand Paul,1,") And log(3).StartsWith("marie@example.org,M. Martin Marie,1,"), "mailing log: " & String.Join(" / ", log))
        Finally
            running.Kill()
            demo.PerformClick()
            ClassVelriNix.FichierMails = mails
            ClosePractice()
        End Try
    End Sub

    <Fact> Public Sub NoCalendarListsPatientsUnseenForMoreThan30Days()
        OpenPractice("trentejours")
        Try
            Dim status = ""
            Dim listed = FileActive(Sub(fa) status = fa.ToolStripStatusLabel1.Text)
            Check(status = "Aucun Calendrier distant", "no calendar: " & status)
            ' Of the active patients, those last seen 40 and 31 days ago are listed but the one
            ' seen 30 days ago is not, so the rule is strictly more than 30 days.
            Check(listed.SequenceEqual({"Martin Marie", "Petit Anne"}), "40 and 31 days listed, 30 not: " & String.Join(", ", listed))
        Finally
            ClosePractice()
        End Try
    End Sub

    ' summary|in days, at 10:00
    Private Function GoogleEvents(ParamArray e As String()) As String
        ' Each start is today plus the given days at 10:00. For example, an entry ending in |60
        ' becomes an event starting 60 days from today at 10:00.
        Return New XElement("events", e.Select(Function(x) New XElement("event", New XAttribute("summary", x.Split("|"c)(0)), New XAttribute("start", Today.AddDays(CInt(x.Split("|"c)(1))).AddHours(10).ToString("yyyy-MM-ddTHH:mm"))))).ToString()
    End Function

    <Fact> Public Sub GoogleCalendarListedChosenTestedAndUsed()
        Dim store = Path.Combine(Work, "gcal")
        Directory.CreateDirectory(store)
        Environment.SetEnvironmentVariable("VELRINIX_GCAL_STORE", store)
        ' Each calendar has its own events file named after its id; later calls read only the
        ' calendar chosen by name.
        File.WriteAllText(Path.Combine(store, "calendars.xml"), "<calendars><calendar id=""perso1"" summary=""Perso""/><calendar id=""cab1"" summary=""Cabinet""/></calendars>")
        File.WriteAllText(Path.Combine(store, "events_perso1.xml"), GoogleEvents("Leroy Eva|2"))
        File.WriteAllText(Path.Combine(store, "events_cab1.xml"), GoogleEvents("Dupont Jean|3", "Petit Anne|60", "Martin Marie|100"))
        File.WriteAllText("velrinix.vc", "{""installed"":{""client_id"":""velrinix-test.apps.googleusercontent.com"",""client_secret"":""test-secret"",""redirect_uris"":[""http://localhost""],""auth_uri"":""https://accounts.google.com/o/oauth2/auth"",""token_uri"":""https://oauth2.googleapis.com/token""}}")
        ' Stored under the same user key that GoogleUsername is given below, issued now with an
        ' hour left, so the library treats it as current.
        Dim token As New TokenResponse With {.AccessToken = "at", .RefreshToken = "rt", .ExpiresInSeconds = 3600, .IssuedUtc = DateTime.UtcNow}
        Call New FileDataStore("VelriNix", False).StoreAsync("psy@example.org", token).Wait()   ' signed in before: no browser
        OpenPractice("google")
        AppSettings.SyncGCal = True
        Try
            Global.VelriNix.settings.SetValue_settings("GoogleUsername", "psy@example.org", "email du compte Google")
            Dim combo As New ComboBox
            ' The combo is filled with the calendar summaries in file order.
            Check(Global.VelriNix.CalGoogle.GetcalendarList(combo) AndAlso combo.Items.Cast(Of String)().SequenceEqual({"Perso", "Cabinet"}), "calendars listed")
            Global.VelriNix.settings.SetValue_settings("GoogleCalname", "Cabinet", "Nom du calendrier")
            ' In the chosen calendar only the booking 3 days ahead falls within 30 days; the 2-day
            ' booking is in the other calendar.
            Check(Global.VelriNix.CalGoogle.GetEvents(30) AndAlso ClassVelriNix.caleventsDistant.Count = 1, "test: au moins 1 événement")
            ' A second call gives the same count, so the event list is refilled, not appended to.
            Check(Global.VelriNix.CalGoogle.GetEvents(30) AndAlso ClassVelriNix.caleventsDistant.Count = 1, "a second test counts the same")
            Dim listed = FileActive()
            ' The bookings at 3 and 60 days keep two patients off the list. The 100-day booking
            ' and the booking in the unchosen calendar keep no one off.
            Check(listed.SequenceEqual({"Durand Paul", "Leroy Eva", "Martin Marie"}), "booked in Cabinet within 80 days not listed: " & String.Join(", ", listed))
        Finally
            File.Delete("velrinix.vc")
            ClosePractice()
        End Try
    End Sub

    <Fact> Public Sub DokilikoSavedTestedAndUsedOver80Days()
        WriteAppointments()
        OpenPractice("dokiliko")
        AppSettings.SyncDokiliko = True
        Try
            SaveDokiliko("s3cret")
            Check(Global.VelriNix.CalDokiliko.geteventClicRDV(1), "connection test succeeds")
            Dim once = ClassVelriNix.caleventsDistant.Count
            ' The count is unchanged after a second call, so earlier results are replaced.
            Check(Global.VelriNix.CalDokiliko.geteventClicRDV(1) And ClassVelriNix.caleventsDistant.Count = once, "a second test lists each patient once")
            Dim listed = FileActive()
            ' The bookings at 2 hours, 10 and 50 days keep three patients off the list; the
            ' 100-day booking and the patient with no booking remain.
            Check(listed.SequenceEqual({"Leroy Eva", "Martin Marie"}), "booked within 80 days (Durand at 50) not listed: " & String.Join(", ", listed))
        Finally
            ClosePractice()
        End Try
    End Sub

    <Fact> Public Sub DokilikoWrongPasswordSaysConnexionImpossibleAndFallsBack()
        WriteAppointments()
        OpenPractice("dokilikorefus")
        AppSettings.SyncDokiliko = True
        Try
            SaveDokiliko("pasLeBon")
            Check(Not Global.VelriNix.CalDokiliko.geteventClicRDV(1), "connection test fails")
            ' Cleared so only messages raised by the window count in the check below.
            Shown.Clear()
            Dim listed = FileActive()
            Check(Shown.Any(Function(s) s.StartsWith("Connexion à votre agenda distant impossible") And s.Contains("Agenda Dokiliko")), "message: " & String.Join(" | ", Shown))
            ' After the failed connection the window falls back to the same list as the
            ' no-calendar test: sessions 40 and 31 days ago.
            Check(listed.SequenceEqual({"Martin Marie", "Petit Anne"}), "30-day list instead: " & String.Join(", ", listed))
        Finally
            ClosePractice()
        End Try
    End Sub

    <Fact> Public Sub ClicRDVReturnsOneDayOrOneMonth()
        WriteAppointments()
        OpenPractice("clicrdv")
        Try
            For Each kv In {"clicRDV_APIKey|KEY123", "clicRDV_user|clicuser", "clicRDV_passw|pw", "clicRDV_groupid|G5", "clicRDV_calendarid|C9"}
                Global.VelriNix.settings.SetValue_settings(kv.Split("|"c)(0), kv.Split("|"c)(1))
            Next
            ' got is read once before both calls, so the checks pass only if each call refills
            ' this same collection in place.
            Dim got = ClassVelriNix.caleventsDistant
            ' A 1-day window holds only the booking 2 hours away; the 30-day call adds the 10-day
            ' booking and still excludes the ones at 50 and 100 days.
            Check(Global.VelriNix.CalClicRDV.geteventClicRDV(1) AndAlso got.SequenceEqual({"Dupont Jean"}), "one day: " & String.Join(", ", got))
            Check(Global.VelriNix.CalClicRDV.geteventClicRDV(30) AndAlso got.SequenceEqual({"Dupont Jean", "Petit Anne"}), "one month: " & String.Join(", ", got))
        Finally
            ClosePractice()
        End Try
    End Sub

    <Fact> Public Sub OutlookContactsFollowActivePatients()
        Dim folder = Path.Combine(UseOutlookStore("contacts"), "Contacts")
        Dim contacts = Function() Directory.GetFiles(folder).Select(Function(f) XElement.Load(f)).ToList()
        OpenPractice("contacts")
        Dim c = AppForms.Consultations
        Try
            c.mnuSynchroOutlook.PerformClick()
            ' Five of the six patients are active, so there are five contacts; the inactive
            ' patient gets none.
            Check(contacts().Select(Function(x) x.<LastName>.Value).OrderBy(Function(n) n).SequenceEqual({"Dupont", "Durand", "Leroy", "Martin", "Petit"}), "a contact per active patient")
            Global.VelriNix.SQL.connex("UPDATE PatientNew SET TelPort='0799887766' WHERE Nom='Martin'")
            c.mnuSynchroOutlook.PerformClick()
            Dim martin = contacts().Where(Function(x) x.<LastName>.Value = "Martin").ToList()
            ' The second sync changes the existing contact's HomeTelephoneNumber from TelPort
            ' instead of adding a sixth contact.
            Check(contacts().Count = 5 And martin.Count = 1 AndAlso martin(0).<HomeTelephoneNumber>.Value = "0799887766", "updated, not added")
            Global.VelriNix.SQL.connex("UPDATE PatientNew SET Actif=false WHERE Nom='Martin'")
            ' Deleting removes only the contact of the patient just made inactive, which leaves
            ' four.
            c.mnuSupprOutlook.PerformClick()
            Check(contacts().Count = 4 And Not contacts().Any(Function(x) x.<LastName>.Value = "Martin"), "closed patient's contact deleted")
        Finally
            ClosePractice()
        End Try
    End Sub

    <Fact> Public Sub QuestionnaireLinkByMailAndTestNow()
        Dim inbox = Path.Combine(UseOutlookStore("questionnaire"), "Inbox")
        ' As the working window's Questionnaire door sets them.
        FormNavigateur.patient = "Dupont Jean" : FormNavigateur.mail_patient = "jean@example.org"
        ' id_patient is escaped before use, so the expected links carry the space as %20.
        FormNavigateur.tel_patient = "0611223344" : FormNavigateur.id_patient = Uri.EscapeDataString("dupont jean")
        Dim f As New FormNavigateur
        f.Show()
        Try
            f.EnvoyerLURLParMailPourPasserLeQuestionnaireSurInternetToolStripMenuItem.PerformClick()
            ' Single fails unless the sent mail is the only file in the inbox folder.
            Dim mail = XElement.Load(Directory.GetFiles(inbox).Single())
            Check(mail.<To>.Value = "jean@example.org" And mail.<Subject>.Value.Contains("tests psychologiques"), "mail displayed to the patient")
            ' The desktop link and the phone link carry the same query with the escaped id.
            Check(mail.<Body>.Value.Contains(ClassVelriNix.link_passation & "?connect=menu&u_id=dupont%20jean") And mail.<Body>.Value.Contains(ClassVelriNix.link_passation_iphone & "?connect=menu&u_id=dupont%20jean"), "both links: " & mail.<Body>.Value)
            ' Mono runs an address handed to Process.Start as a file path: a script there stands for the browser.
            Dim url = ClassVelriNix.link_passation & "?connect=menu&u_id=dupont%20jean", opened = Path.Combine(Work, "questionnaire.ok")
            ' Replacing // with / turns the address into a relative path of nested folders under
            ' the current directory, and the script is written there.
            Dim browser = Path.Combine(Environment.CurrentDirectory, url.Replace("//", "/"))
            Directory.CreateDirectory(Path.GetDirectoryName(browser))
            File.WriteAllText(browser, "#!/bin/sh" & vbLf & "touch '" & opened & "'" & vbLf)
            ' WaitForExit makes sure the script is executable before the SMS item opens the
            ' address.
            Process.Start("chmod", "+x """ & browser & """").WaitForExit()
            f.EnvoyerParSMSPourPasserLeQuestionnaireSurSmartphoneToolStripMenuItem.PerformClick()
            ' Pump polls until the script has created its marker file.
            Check(Pump(Function() File.Exists(opened)), "questionnaire opened in the browser: " & url)
        Finally
            f.Close()
        End Try
    End Sub
End Module

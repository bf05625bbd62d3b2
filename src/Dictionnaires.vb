''' <summary>
''' Keeps two shared string lookups filled from the database: each patient's latest consultation
''' date keyed by patient id, and therapy labels keyed by their idx. Each loader clears its
''' dictionary, queries through SQL.connex, copies every row of the first table as a string
''' key/value pair, and returns True. Any exception is logged through ClassVelriNix.log and reported
''' as False. The dictionaries stay empty until their loader runs.
''' </summary>
Public Class Dictionnaires


    '---------------------------------------------------------
    'DICTIONNAIRE
    '---------------------------------------------------------

    Public Shared therapie As New Dictionary(Of String, String)
    Public Shared Lastconsult As New Dictionary(Of String, String)


    '---------------------------------------------------------
    '     Charger Dictionnaire Dernière Consultations
    '---------------------------------------------------------
    ''' <summary>
    ''' Dictionnaire des dernieres consultations 
    ''' SELECT PatientID, MAX(Dateconsult) FROM ConsultationNew GROUP BY PatientID
    ''' </summary>
    Public Shared Function iLoad_LastConsult() As Boolean

        ' Clearing first lets the loader be called again to refresh without duplicate-key errors
        ' from the previous run.
        Lastconsult.Clear()
        Dim datas As DataSet

        Try

            datas = SQL.connex("SELECT PatientID, MAX(Dateconsult) FROM ConsultationNew GROUP BY PatientID")

            For i As Integer = 0 To datas.Tables(0).Rows.Count - 1
                ' GROUP BY gives one row per PatientID, so each key is added once; the date is
                ' stored as its text form.
                Lastconsult.Add((datas.Tables(0).Rows(i).Item(0)).ToString, _
                                                         (datas.Tables(0).Rows(i).Item(1)).ToString)

                Console.WriteLine((datas.Tables(0).Rows(i).Item(0)).ToString, (datas.Tables(0).Rows(i).Item(1)).ToString)

            Next


            Return True

        Catch ex As Exception
            ClassVelriNix.log("[Erreur Chargement du Dictionnaire Dernière Consultations] " & ex.Message)

            Return False

        End Try


    End Function


    Public Shared Function Load_LabelTherapie() As Boolean

        ' As with Lastconsult, a duplicate idx would make Add throw, leaving the rows added so far
        ' in the dictionary and returning False.
        therapie.Clear()
        Dim datas As DataSet

        Try
            datas = SQL.connex("select idx, label_therapie from therapie")
            For i As Integer = 0 To datas.Tables(0).Rows.Count - 1
                therapie.Add((datas.Tables(0).Rows(i).Item(0)).ToString, _
                                                (datas.Tables(0).Rows(i).Item(1)).ToString)

            Next

            Return True

        Catch ex As Exception
            ClassVelriNix.log("[Erreur Chargement du Dictionnaire Label Therapie] " & ex.Message)
            Return False
        End Try

    End Function

End Class

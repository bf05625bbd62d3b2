''' <summary>
''' Holds one private method, test, which declares a local list of strings.
''' </summary>
Public Class Class1

    Private Sub test()
        Dim ua As List(Of String)
    End Sub


End Class

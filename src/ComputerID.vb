' Reads hardware identifiers through WMI queries and turns a string into a lowercase hex MD5
' digest. Each WMI reader catches any exception, passes a message to ClassVelriNix.log and returns
' a fixed fallback string instead of throwing.
Imports System.Text
Imports System.Management
Imports System.Security.Cryptography

Public Class ComputerID


    Friend Function GetProcessorId() As String
        Try
            GetProcessorId = String.Empty
            Dim mc As New SelectQuery("Win32_processor")
            Dim mos As New ManagementObjectSearcher(mc)
            Dim moc As ManagementObjectCollection = mos.Get
            ' With several processors the loop keeps only the last value; with none the result
            ' stays String.Empty.
            For Each mo As ManagementObject In moc
                GetProcessorId = mo("processorId").ToString
            Next

        Catch ex As Exception
            ClassVelriNix.log("Impossible de récupérer le numéro du composant (marchine virtuelle)")
            Return ("03111973")
        End Try
    End Function

    Friend Function GetMACAddress() As String
        Return ""

    End Function

    Friend Function GetVolumeSerial(Optional ByVal strDriveLetter As String = "C") As String

        Try
            ' Builds a WMI object path such as win32_logicaldisk.deviceid="C:"; Get loads its
            ' properties, and a missing drive raises an exception handled below.
            Dim disk = New ManagementObject(String.Format("win32_logicaldisk.deviceid=""{0}:""", strDriveLetter))
            disk.Get()
            Return disk("VolumeSerialNumber").ToString()

        Catch ex As Exception
            ClassVelriNix.log("Impossible de récupérer le numéro du HDD (machine virtuelle)")
            Return ("032222222")
        End Try

    End Function

    Friend Function GetMotherBoardID() As String
        Try
            GetMotherBoardID = String.Empty
            Dim mc As New SelectQuery("Win32_BaseBoard")
            Dim mos As New ManagementObjectSearcher(mc)
            Dim moc As ManagementObjectCollection = mos.Get
            ' As with processors, the last board reported wins, and an absent SerialNumber makes
            ' ToString throw into the fallback.
            For Each mo As ManagementObject In moc
                GetMotherBoardID = mo("SerialNumber").ToString
            Next

        Catch ex As Exception
            ClassVelriNix.log("Impossible de récupérer le numéro de série du composant motherboad. Machine virtuelle.")
            Return ("03222545DF222")
        End Try
    End Function


    Friend Function getMD5Hash(ByVal strToHash As String) As String
        Dim md5Obj As New MD5CryptoServiceProvider
        ' ASCII encoding turns non-ASCII characters into '?', so different inputs can give the
        ' same hash.
        Dim bytesToHash() As Byte = System.Text.Encoding.ASCII.GetBytes(strToHash)
        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        Dim strResult As String = ""
        For Each b As Byte In bytesToHash
            ' x2 writes two lowercase hex digits per byte, so the 16-byte digest becomes 32
            ' characters.
            strResult += b.ToString("x2")

        Next
        Return strResult

    End Function

End Class

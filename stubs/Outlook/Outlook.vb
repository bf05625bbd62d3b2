' Stand-in for Microsoft Outlook interop (Microsoft.Office.Interop.Outlook): only the members the program calls.
' The store is a folder: environment variable VELRINIX_OUTLOOK_STORE, else <LocalApplicationData>/VelriNix/Outlook.
' It holds Calendar/ (AppointmentItem), Contacts/ (ContactItem) and Inbox/ (MailItem), one XML file per item:
'   Calendar/<id>.xml  <AppointmentItem><Subject>Dupont Jean</Subject><Start>2024-05-02T10:00:00</Start><End>2024-05-02T10:45:00</End></AppointmentItem>
' An element per property (dates as yyyy-MM-ddTHH:mm:ss); Save writes the file, Delete removes it,
' MailItem.Display writes the mail to Inbox/. Restrict/Find filters: "[Property] op 'value'" joined by
' AND, op one of < <= = >= > <>; dates compare as dates (value read in the current culture), text
' without case. The store holds no recurring items, so IncludeRecurrences changes nothing.
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

Namespace Global.Microsoft.Office.Interop.Outlook

    ' Same order in both enums: a default folder holds items of the matching type.
    Public Enum OlDefaultFolders
        ''' <summary>
        ''' Members here are numbered 0 to 2, unlike Outlook, where Inbox, Calendar and Contacts are
        ''' 6, 9 and 10; only the names match.
        ''' </summary>
        olFolderInbox
        olFolderCalendar
        olFolderContacts
    End Enum
    Public Enum OlItemType
        olMailItem
        olAppointmentItem
        olContactItem
    End Enum

    <Global.System.Runtime.InteropServices.ProgId("Outlook.Application")>
    Public Class Application
        Public ReadOnly Session As New [NameSpace]
        ''' <summary>
        ''' Always returns an explorer here, unlike Outlook, which returns Nothing when no explorer
        ''' window is open.
        ''' </summary>
        Public Function ActiveExplorer() As Explorer
            Return New Explorer
        End Function
        ''' <summary>
        ''' Type is ignored in this stub; Outlook accepts only "MAPI".
        ''' </summary>
        Public Function GetNamespace(Type As String) As [NameSpace]
            Return New [NameSpace]
        End Function
        Public Function CreateItem(ItemType As OlItemType) As Object
            Return OlStoreItem.Make(ItemType)
        End Function
    End Class

    Public Class Explorer
        Public ReadOnly Session As New [NameSpace]
    End Class

    Public Class [NameSpace]
        Public Function GetDefaultFolder(FolderType As OlDefaultFolders) As MAPIFolder
            Return New Folder With {.Kind = CType(CInt(FolderType), OlItemType)}
        End Function
    End Class

    Public Class MAPIFolder
        Friend Kind As OlItemType
        Public ReadOnly Property Items As Items
            Get
                Return New Items With {.Kind = Kind}
            End Get
        End Property
        Public Sub Display() ' no window here: the folder's items are already at hand
        End Sub
    End Class
    Public Class Folder
        Inherits MAPIFolder
    End Class

    Public Class Items
        Friend Kind As OlItemType, Fixed As List(Of OlStoreItem) ' Fixed: the result of Restrict; else the folder now
        Private SortBy As String, Desc As Boolean, Found As List(Of OlStoreItem), Pos As Integer
        Public IncludeRecurrences As Boolean

        Private Function All() As List(Of OlStoreItem)
            Dim d = OlStoreItem.DirOf(Kind), l = Fixed
            If l Is Nothing Then l = If(IO.Directory.Exists(d), IO.Directory.GetFiles(d, "*.xml").OrderBy(Function(f) f).Select(Function(f) OlStoreItem.Load(Kind, f)).ToList(), New List(Of OlStoreItem))
            If SortBy Is Nothing Then Return l
            Return If(Desc, l.OrderByDescending(Function(x) CallByName(x, SortBy, CallType.Get)), l.OrderBy(Function(x) CallByName(x, SortBy, CallType.Get))).ToList()
        End Function

        Private Shared Function Fits(x As OlStoreItem, filter As String) As Boolean
            ' Text that matches no condition is skipped, so a malformed filter matches every item
            ' here, unlike Outlook, which throws.
            For Each m As Match In Regex.Matches(filter, "\[(\w+)\]\s*(<>|<=|>=|=|<|>)\s*'((?:[^']|'')*)'")
                Dim v = CallByName(x, m.Groups(1).Value, CallType.Get), s = m.Groups(3).Value.Replace("''", "'"), op = m.Groups(2).Value
                Dim c = Math.Sign(If(TypeOf v Is Date, CDate(v).CompareTo(CDate(s)), String.Compare(CStr(v), s, True)))
                If Not ((c < 0 AndAlso op.Contains("<")) OrElse (c > 0 AndAlso op.Contains(">")) OrElse (c = 0 AndAlso op.Contains("="))) Then Return False
            Next
            Return True
        End Function

        Public Function Restrict(Filter As String) As Items
            Return New Items With {.Kind = Kind, .Fixed = All().Where(Function(x) Fits(x, Filter)).ToList()}
        End Function
        Public Sub Sort([Property] As String, Optional Descending As Object = False)
            SortBy = [Property].Trim("["c, "]"c) : Desc = CBool(Descending)
        End Sub
        Public Function Find(Filter As String) As Object
            Found = All().Where(Function(x) Fits(x, Filter)).ToList() : Pos = 0
            Return FindNext()
        End Function
        Public Function FindNext() As Object
            If Found Is Nothing OrElse Pos >= Found.Count Then Return Nothing
            Pos += 1
            Return Found(Pos - 1)
        End Function
        ''' <summary>
        ''' Type is ignored here, so the item always has the folder's kind, unlike Outlook, where
        ''' Type picks the message class of the new item.
        ''' </summary>
        Public Function Add(Optional Type As Object = Nothing) As Object
            Return OlStoreItem.Make(Kind)
        End Function
    End Class

    ' An item: its public properties are the elements of its XML file.
    Public MustInherit Class OlStoreItem
        Friend Kind As OlItemType, File As String

        Friend Shared Function DirOf(k As OlItemType) As String
            Dim root = Environment.GetEnvironmentVariable("VELRINIX_OUTLOOK_STORE")
            If String.IsNullOrEmpty(root) Then root = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "VelriNix", "Outlook")
            Return IO.Path.Combine(root, CType(CInt(k), OlDefaultFolders).ToString().Substring(8))
        End Function
        Friend Shared Function Make(k As OlItemType) As OlStoreItem
            Dim it As OlStoreItem = If(k = OlItemType.olContactItem, New ContactItem, If(k = OlItemType.olAppointmentItem, CType(New AppointmentItem, OlStoreItem), New MailItem))
            it.Kind = k
            Return it
        End Function
        Friend Shared Function Load(k As OlItemType, f As String) As OlStoreItem
            Dim it = Make(k)
            it.File = f
            For Each e In XElement.Load(f).Elements()
                Dim p = it.GetType().GetProperty(e.Name.LocalName)
                If p IsNot Nothing AndAlso (e.Value <> "" OrElse p.PropertyType Is GetType(String)) Then p.SetValue(it, Convert.ChangeType(e.Value, p.PropertyType, Globalization.CultureInfo.InvariantCulture))
            Next
            Return it
        End Function

        Public Sub Save()
            If File Is Nothing Then
                IO.Directory.CreateDirectory(DirOf(Kind))
                File = IO.Path.Combine(DirOf(Kind), Guid.NewGuid().ToString("N") & ".xml")
            End If
            Dim x As New XElement(Me.GetType().Name)
            For Each p In Me.GetType().GetProperties()
                Dim v = p.GetValue(Me)
                x.Add(New XElement(p.Name, If(TypeOf v Is Date, CDate(v).ToString("s"), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))))
            Next
            x.Save(File)
        End Sub
        ''' <summary>
        ''' Removes the file outright, unlike Outlook, which moves an item from another folder to
        ''' Deleted Items.
        ''' </summary>
        Public Sub Delete()
            If File IsNot Nothing Then IO.File.Delete(File)
        End Sub
    End Class

    Public Class AppointmentItem
        Inherits OlStoreItem
        Public Property Subject As String
        Public Property Start As Date
        Public Property [End] As Date
    End Class

    Public Class ContactItem
        Inherits OlStoreItem
        Public Property FirstName As String
        Public Property LastName As String
        Public Property Email1Address As String
        Public Property HomeTelephoneNumber As String
        Public Property MobileTelephoneNumber As String
        Public Property BusinessTelephoneNumber As String
        Public Property HomeAddressStreet As String
        Public Property HomeAddressCity As String
        Public Property HomeAddressPostalCode As String
        Public Property Categories As String
        Public Property CompanyName As String
        Public Property JobTitle As String
    End Class

    Public Class MailItem
        Inherits OlStoreItem
        Public Property Subject As String
        Public Property [To] As String
        Public Property Body As String
        Public Property OriginatorDeliveryReportRequested As Boolean
        Public Property ReadReceiptRequested As Boolean
        Public Sub Display()
            Save()
        End Sub
    End Class

End Namespace

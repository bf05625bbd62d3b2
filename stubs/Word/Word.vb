' Stand-in for Microsoft Word interop (Microsoft.Office.Interop.Word): only the members the program calls.
' A document is plain text. A template is a text file (any name, e.g. facture.doc, UTF-8) where a
' bookmark is written [[nom]] (letters, digits, "_"; each name once). Opening it removes the markers,
' each bookmark is then an empty place where the marker was; filling it (InsertAfter) puts the text there.
' A table becomes tab-separated rows of text, a page break a line holding a form feed (Chr(12)).
' SaveAs writes the text (UTF-8) to exactly the path given. There is no spelling dictionary, so
' CheckSpelling leaves the text as it is. Fonts, borders, widths and alignment are kept, not shown.
Imports System.Text.RegularExpressions

Namespace Global.Microsoft.Office.Interop.Word

    ''' <summary>
    ''' Words.First ends at the first non-word character, and it is empty when the text starts with
    ''' one. Word's first word also takes the spaces that follow it.
    ''' </summary>
    Public Enum WdBreakType
        wdPageBreak
    End Enum
    Public Enum WdRulerStyle
        wdAdjustNone
    End Enum
    Public Enum WdBorderType
        wdBorderTop
        wdBorderLeft
        wdBorderBottom
    End Enum
    Public Enum WdLineStyle
        wdLineStyleNone
        wdLineStyleDouble
    End Enum
    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft
        wdAlignParagraphRight
    End Enum
    Public Enum WdGoToItem
        wdGoToPage
    End Enum
    Public Enum WdGoToDirection
        wdGoToFirst
    End Enum

    Public Class Application
        Public Visible As Boolean
        ''' <summary>
        ''' The version is a fixed text here. Word reports its own version number.
        ''' </summary>
        Public ReadOnly Version As String = "stand-in"
        Public ReadOnly Documents As New Documents With {.App = Me}
        Public ReadOnly Selection As New Selection With {.App = Me}
        Friend Sel As Range
        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property
        Public Sub Quit(ParamArray args() As Object) ' no process to end
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Documents
        Friend App As Application
        Public Function Add(Optional Template As Object = Nothing, Optional NewTemplate As Object = Nothing, Optional DocumentType As Object = Nothing, Optional Visible As Object = Nothing) As Document
            Dim d As New Document With {.App = App}
            If TypeOf Template Is String AndAlso Template <> "" Then d.Load(0, 0, Template, Nothing)
            If Not d.T.EndsWith(vbLf) Then d.T &= vbLf ' like Word, a document ends with a paragraph mark
            Return d
        End Function
    End Class

    Public Class _Document
        Friend App As Application
        Friend T As String = ""
        Friend ReadOnly Ranges As New List(Of Range) ' live ranges, in document order; Edit moves them
        Friend ReadOnly TableList As New List(Of Table)
        Public ReadOnly Bookmarks As New Bookmarks

        Friend Shared Function Local(p As String) As String
            Return If(IO.Path.DirectorySeparatorChar = "\"c, p, p.Replace("\"c, "/"c))
        End Function

        ' Replaces T(a..b) by s. The owner range o grows with it; a range starting or ending at the
        ' very place of an insertion moves after it if it comes later in the document (list order) or
        ' contains o.
        Friend Sub Edit(a As Integer, b As Integer, s As String, o As Range)
            s = s.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            T = T.Remove(a, b - a).Insert(a, s)
            Dim n = s.Length, k = b - a, io = Ranges.IndexOf(o)
            For i = 0 To Ranges.Count - 1
                Dim r = Ranges(i)
                If r Is o Then
                    r.Start = Math.Min(r.Start, a) : r.End = Math.Max(r.End, b) + n - k
                Else
                    Dim sm = Moves(r.Start, a, b, False, i > io)
                    Dim em = Moves(r.End, a, b, True, sm OrElse Contains(r, o))
                    r.Start = If(r.Start < a, r.Start, If(sm, Math.Max(r.Start, b) + n - k, a))
                    r.End = If(r.End < a, r.End, If(em, Math.Max(r.End, b) + n - k, a))
                End If
            Next
        End Sub
        Private Shared Function Moves(x As Integer, a As Integer, b As Integer, isEnd As Boolean, tie As Boolean) As Boolean
            Return x > b OrElse (b > a AndAlso (x = b OrElse (isEnd AndAlso x > a))) OrElse (a = b AndAlso x = a AndAlso tie)
        End Function
        Private Shared Function Contains(r As Range, o As Range) As Boolean
            Dim p = If(o Is Nothing, Nothing, o.Parent)
            While p IsNot Nothing
                If p Is r Then Return True
                p = p.Parent
            End While
            Return False
        End Function

        ' Puts the text of a template file in place of T(a..b), with its [[nom]] bookmarks.
        Friend Sub Load(a As Integer, b As Integer, file As String, o As Range)
            Dim s = IO.File.ReadAllText(Local(file)).Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            Dim sb As New Text.StringBuilder, last = 0, marks As New List(Of KeyValuePair(Of String, Integer))
            For Each m As Match In Regex.Matches(s, "\[\[(\w+)\]\]")
                sb.Append(s, last, m.Index - last)
                last = m.Index + m.Length
                marks.Add(New KeyValuePair(Of String, Integer)(m.Groups(1).Value, sb.Length))
            Next
            sb.Append(s, last, s.Length - last)
            Edit(a, b, sb.ToString(), o)
            Dim at = If(o Is Nothing, Ranges.Count, Ranges.IndexOf(o) + 1)
            For Each kv In marks
                If Not Bookmarks.Exists(kv.Key) Then
                    Bookmarks.L(kv.Key) = New Bookmark With {.Name = kv.Key, .Range = New Range(Me, a + kv.Value, a + kv.Value, Nothing, at)}
                    at += 1
                End If
            Next
        End Sub

        Public Function Range(Optional Start As Object = Nothing, Optional [End] As Object = Nothing) As Range
            Return New Range(Me, If(Start, 0), If([End], T.Length))
        End Function
        Public ReadOnly Property Words As Words
            Get
                Return New Words With {.First = New Range(Me, 0, Regex.Match(T, "^\w*").Length)}
            End Get
        End Property
        Public ReadOnly Property Characters As Characters
            Get
                Return New Characters With {.Count = T.Length}
            End Get
        End Property
        Public ReadOnly Property SpellingErrors As ProofreadingErrors
            Get
                Return New ProofreadingErrors
            End Get
        End Property
        Public Sub CheckSpelling(ParamArray args() As Object) ' no dictionary here: nothing to correct
        End Sub

        ' Start of page Count: just after the (Count-1)th page break.
        Public Function [GoTo](Optional What As Object = Nothing, Optional Which As Object = Nothing, Optional Count As Object = Nothing, Optional Name As Object = Nothing) As Range
            Dim p = 0
            For k = 2 To CInt(If(Count, 1))
                Dim f = T.IndexOf(vbFormFeed, p)
                If f < 0 Then Exit For
                p = f + 1
            Next
            Return New Range(Me, p, p)
        End Function

        Public Sub SaveAs(FileName As Object, ParamArray args() As Object)
            IO.File.WriteAllText(Local(FileName), T.Replace(vbLf, Environment.NewLine), Text.Encoding.UTF8)
        End Sub
        Public Sub Close(ParamArray args() As Object) ' nothing is held open
        End Sub
    End Class

    Public Class Document
        Inherits _Document
    End Class

    Public Class Words
        Public First As Range
    End Class
    Public Class Characters
        Public Count As Integer
    End Class
    Public Class ProofreadingErrors
    End Class

    Public Class Bookmarks
        Friend ReadOnly L As New Dictionary(Of String, Bookmark)(StringComparer.OrdinalIgnoreCase)
        Public Function Exists(Name As String) As Boolean
            Return L.ContainsKey(Name)
        End Function
        ''' <summary>
        ''' The index is always turned into a name and looked up as a key, so an integer such as 1
        ''' finds no bookmark and throws KeyNotFoundException. Word also takes a 1-based position.
        ''' </summary>
        Default Public ReadOnly Property Item(Index As Object) As Bookmark
            Get
                Return L(CStr(Index))
            End Get
        End Property
    End Class
    Public Class Bookmark
        Public Name As String, Range As Range
    End Class

    Public Class Range
        Friend D As _Document, Parent As Range, Start As Integer, [End] As Integer
        Public ReadOnly Font As New Font, ParagraphFormat As New ParagraphFormat, Borders As New Borders
        Friend Sub New(d As _Document, s As Integer, e As Integer, Optional parent As Range = Nothing, Optional at As Integer = -1)
            Me.D = d : Start = s : [End] = e : Me.Parent = parent
            If at < 0 Then d.Ranges.Add(Me) Else d.Ranges.Insert(at, Me)
        End Sub
        Public Property Text As String
            Get
                Return D.T.Substring(Start, [End] - Start)
            End Get
            Set(value As String)
                D.Edit(Start, [End], value, Me)
            End Set
        End Property
        Public Sub InsertAfter(Text As String)
            D.Edit([End], [End], Text, Me)
        End Sub
        Public Sub InsertBefore(Text As String)
            D.Edit(Start, Start, Text, Me)
        End Sub
        Public Sub InsertBreak(Optional Type As Object = Nothing)
            D.Edit(Start, [End], If(Start > 0 AndAlso D.T(Start - 1) <> vbLf, vbLf, "") & vbFormFeed & vbLf, Me)
            Start = [End]
        End Sub
        ' The file (a template: its bookmarks come too) replaces the range, which then stays before it.
        Public Sub InsertFile(FileName As String, ParamArray args() As Object)
            D.Load(Start, [End], FileName, Me)
            [End] = Start
        End Sub
        Public Sub Paste()
            D.Edit(Start, [End], Global.System.Windows.Forms.Clipboard.GetText(), Me)
        End Sub
        Public Sub [Select]()
            D.App.Sel = Me
        End Sub
        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables With {.R = Me}
            End Get
        End Property
        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes With {.R = Me}
            End Get
        End Property
    End Class

    Public Class Selection
        Friend App As Application
        ''' <summary>
        ''' This acts on the range last passed to Range.Select and does nothing if none was
        ''' selected. Word always has a selection to act on.
        ''' </summary>
        Public Sub TypeBackspace()
            Dim r = App.Sel
            If r Is Nothing Then Return
            If r.Start < r.End Then r.D.Edit(r.Start, r.End, "", r) Else If r.Start > 0 Then r.D.Edit(r.Start - 1, r.Start, "", r)
        End Sub
    End Class

    Public Class Font
        Public Size As Single, Name As String, Bold As Integer
    End Class
    Public Class ParagraphFormat
        Public Alignment As WdParagraphAlignment
    End Class
    Public Class Borders
        Public Enable As Integer
        Private ReadOnly L As New Dictionary(Of WdBorderType, Border)
        Default Public ReadOnly Property Item(Index As WdBorderType) As Border
            Get
                If Not L.ContainsKey(Index) Then L(Index) = New Border
                Return L(Index)
            End Get
        End Property
    End Class
    Public Class Border
        Public LineStyle As WdLineStyle
    End Class

    Public Class Tables
        Friend R As Range
        Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer, ParamArray args() As Object) As Table
            Dim t As New Table(Range, NumRows, NumColumns)
            Range.D.TableList.Add(t)
            Return t
        End Function
        Default Public ReadOnly Property Item(Index As Integer) As Table
            Get
                Return R.D.TableList.Where(Function(t) t.Range.Start >= R.Start AndAlso t.Range.End <= R.End).ElementAt(Index - 1)
            End Get
        End Property
    End Class

    ' Rows of cells separated by tabs, one row a line, on lines of its own; each cell is a range of its own.
    Public Class Table
        Public ReadOnly Range As Range, Borders As New Borders, Columns As Columns
        Private ReadOnly Cells(,) As Cell
        Friend Sub New(at As Range, rows As Integer, cols As Integer)
            Dim d = at.D, p = at.Start + If(at.Start > 0 AndAlso d.T(at.Start - 1) <> vbLf, 1, 0)
            d.Edit(at.Start, at.End, If(p > at.Start, vbLf, "") & String.Join(vbLf, Enumerable.Repeat(New String(vbTab, cols - 1), rows)) & vbLf, at)
            Dim i = d.Ranges.IndexOf(at) + 1
            Range = New Range(d, p, p + rows * cols - 1, at, i)
            Columns = New Columns(cols)
            ReDim Cells(rows - 1, cols - 1)
            For r = 0 To rows - 1
                For c = 0 To cols - 1
                    i += 1
                    Cells(r, c) = New Cell With {.Range = New Range(d, p + r * cols + c, p + r * cols + c, Range, i)}
                Next
            Next
        End Sub
        Public Function Cell(Row As Integer, Column As Integer) As Cell
            Return Cells(Row - 1, Column - 1)
        End Function
    End Class
    Public Class Cell
        Public Range As Range
    End Class
    Public Class Columns
        Private ReadOnly L As Column()
        Friend Sub New(n As Integer)
            L = Enumerable.Range(0, n).Select(Function(i) New Column).ToArray()
        End Sub
        Default Public ReadOnly Property Item(Index As Integer) As Column
            Get
                Return L(Index - 1)
            End Get
        End Property
        Public Sub DistributeWidth()
            Dim w = L.Average(Function(c) c.Width)
            For Each c In L
                c.Width = w
            Next
        End Sub
    End Class
    Public Class Column
        Public Width As Single
        Public Sub SetWidth(ColumnWidth As Single, RulerStyle As WdRulerStyle)
            Width = ColumnWidth
        End Sub
    End Class

    Public Class InlineShapes
        Friend R As Range
        ' The picture shows in the text as "[image: file]"; its size (points) is read from the file.
        Public Function AddPicture(FileName As String, ParamArray args() As Object) As InlineShape
            Dim s As New InlineShape
            Using img = Global.System.Drawing.Image.FromFile(_Document.Local(FileName))
                s.Width = img.Width * 72.0F / img.HorizontalResolution
                s.Height = img.Height * 72.0F / img.VerticalResolution
            End Using
            R.InsertAfter("[image: " & FileName & "]")
            Return s
        End Function
    End Class
    Public Class InlineShape
        Public Height As Single, Width As Single
    End Class

End Namespace

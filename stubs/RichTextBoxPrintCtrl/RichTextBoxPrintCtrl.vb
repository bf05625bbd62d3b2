' Stand-in for the RichTextBoxPrintCtrl control (an outside DLL): a RichTextBox that prints its text.
' PrintDocument prints the text (the selection when the print dialog chose "Selection") page by page
' in the control's font, inside the page margins; SelPrint starts the printing.
Imports System.Drawing.Printing

Namespace Global.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl

    Public Class RichTextBoxPrintCtrl
        Inherits Global.System.Windows.Forms.RichTextBox

        Public WithEvents PrintDocument As New Global.System.Drawing.Printing.PrintDocument
        Private _text As String, _pos As Integer
        ' A format of its own: under Mono, StringFormat.GenericTypographic is one shared object that the
        ' framework's own controls change (NoWrap), so the lines would no longer wrap in the margins.
        Private ReadOnly _format As New Drawing.StringFormat(Drawing.StringFormatFlags.LineLimit)

        ' Windows reads an RTF string as ANSI text, Mono's RichTextBox as ASCII (other characters become "?"):
        ' characters past 127 written as they are, not as \'xx, are handed over as \uN? instead.
        Public Shadows Property Rtf As String
            Get
                Return MyBase.Rtf
            End Get
            Set(value As String)
                MyBase.Rtf = Global.System.Text.RegularExpressions.Regex.Replace(value, "[^\x00-\x7F]", Function(m) "\u" & AscW(m.Value) & "?")
            End Set
        End Property

        Public Sub SelPrint()
            PrintDocument.Print()
        End Sub

        Private Sub PrintDocument_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument.BeginPrint
            _text = If(PrintDocument.PrinterSettings.PrintRange = PrintRange.Selection AndAlso SelectionLength > 0, SelectedText, Text)
            _pos = 0
        End Sub

        Private Sub PrintDocument_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument.PrintPage
            Dim chars, lines As Integer
            Dim rest = _text.Substring(_pos)
            e.Graphics.MeasureString(rest, Font, e.MarginBounds.Size, _format, chars, lines)
            e.Graphics.DrawString(rest.Substring(0, chars), Font, Drawing.Brushes.Black, e.MarginBounds, _format)
            _pos += chars
            e.HasMorePages = chars > 0 AndAlso _pos < _text.Length
        End Sub

    End Class

End Namespace

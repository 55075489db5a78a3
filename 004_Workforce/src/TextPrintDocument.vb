' Prints one string over as many pages as needed. OnBeginPrint sets a 12-point default font if
' none was assigned; each OnPrintPage call draws from the first unprinted character, measures how
' many characters fit, and advances a stored position until the text is used up.
Imports System.Drawing.Printing

Friend NotInheritable Class TextPrintDocument
    Inherits PrintDocument

    Private _printFont As Font
    Private _text As String

    Public Sub New(ByVal textValue As String)
        _text = textValue
    End Sub

    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        If _printFont Is Nothing Then
            _printFont = New Font(StringTable.GetString(-2086219513), 12.0F)
        End If
    End Sub

    Public Property PrintFont() As Font
        Get
            Return _printFont
        End Get
        Set(ByVal value As Font)
            _printFont = value
        End Set
    End Property

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        ' Static in an instance method, so each document keeps its own value; holds the next
        ' unprinted index and returns to 0 after the last page.
        Static currentChar As Integer
        Dim charsFitted, linesPerPage, linesFilled, marginLeft, marginTop, printAreaHeight, printAreaWidth As Integer
        Dim layoutFormat As StringFormat
        Dim printArea As RectangleF
        Dim temp As Integer
        With DefaultPageSettings
            ' Paper size minus margins, in hundredths of an inch; PaperSize is given in portrait,
            ' hence the swap for landscape.
            printAreaHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            printAreaWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            marginLeft = .Margins.Left
            marginTop = .Margins.Top
        End With
        If DefaultPageSettings.Landscape Then
            temp = printAreaHeight
            printAreaHeight = printAreaWidth
            printAreaWidth = temp
        End If
        linesPerPage = CInt(printAreaHeight / PrintFont.Height)
        printArea = New RectangleF(marginLeft, marginTop, printAreaWidth, printAreaHeight)
        ' LineLimit lays out only whole lines, so charsFitted excludes a partly fitting last line
        ' and that line starts the next page; Mid is 1-based, hence currentChar + 1.
        layoutFormat = New StringFormat(StringFormatFlags.LineLimit)
        e.Graphics.MeasureString(Mid(_text, currentChar + 1), PrintFont, New SizeF(printAreaWidth, printAreaHeight), layoutFormat, charsFitted, linesFilled)
        e.Graphics.DrawString(Mid(_text, currentChar + 1), PrintFont, Brushes.Black, printArea, layoutFormat)
        layoutFormat.Dispose()
        currentChar += charsFitted
        ' Example: 5000 characters with 2100 fitting per page end pages at 2100, 4200 and 5000;
        ' only then is HasMorePages False. Empty text gives one blank page.
        If currentChar < _text.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            currentChar = 0
        End If
    End Sub

    Public Function NormalizeIndex(ByVal index As Integer) As Integer
        If index = 0 Then
            Return 1
        End If
        Return index
    End Function

End Class

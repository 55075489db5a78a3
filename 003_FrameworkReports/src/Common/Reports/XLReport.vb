Imports System.Globalization
Imports System.IO
Imports System.Xml

Namespace Global.Common.Reports

    ''' <summary>
    ''' Base of every report. A report adds its sheets and columns when it is built and fills the
    ''' rows in InitializeRows. Generate fills the rows, writes the workbook as an Excel 2003 XML
    ''' spreadsheet named after the report in the temporary folder, and opens it.
    ''' </summary>
    Public MustInherit Class XLReport

        Private Const SpreadsheetNamespace As String = "urn:schemas-microsoft-com:office:spreadsheet"

#Region " Private Members "
        Private m_Name As String = ""
        Private m_FilterBy As String = ""
        Private m_OrderBy As String = ""
        Private m_StartDate As Date
        Private m_EndDate As Date
        Private m_Workbook As New Workbook
#End Region

        Public Sub New()
        End Sub

#Region " Properties "
        ''' <summary>
        ''' Titles the progress window and names the file written.
        ''' </summary>
        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property

        ''' <summary>
        ''' A condition the reports append with AND to their own.
        ''' </summary>
        Public Property FilterBy() As String
            Get
                Return m_FilterBy
            End Get
            Set(ByVal Value As String)
                m_FilterBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Appended as given after the condition, so it holds the whole ORDER BY clause.
        ''' </summary>
        Public Property OrderBy() As String
            Get
                Return m_OrderBy
            End Get
            Set(ByVal Value As String)
                m_OrderBy = Value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Return m_StartDate
            End Get
            Set(ByVal Value As Date)
                m_StartDate = Value
            End Set
        End Property

        Public Property EndDate() As Date
            Get
                Return m_EndDate
            End Get
            Set(ByVal Value As Date)
                m_EndDate = Value
            End Set
        End Property

        Public ReadOnly Property Workbook() As Workbook
            Get
                Return m_Workbook
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Adds one row per record to the tables of the workbook.
        ''' </summary>
        Protected MustOverride Sub InitializeRows()

        ''' <summary>
        ''' Fills the rows, writes the workbook to Name.xml in the temporary folder and opens it
        ''' with the program the system has for it. Where there is none, the file stays there.
        ''' </summary>
        Public Sub Generate()
            Dim fileName As String = Path.Combine(Path.GetTempPath(), Name & ".xml")

            InitializeRows()
            WriteWorkbook(fileName)
            Try
                Process.Start(fileName)
            Catch ex As Exception
                ' No program opens the file here; it stays where it was written.
            End Try
        End Sub

        ''' <summary>
        ''' Writes one Worksheet per sheet: its columns, a header row of the column names and one
        ''' row per record, every cell as text.
        ''' </summary>
        Private Sub WriteWorkbook(ByVal fileName As String)
            Dim settings As New XmlWriterSettings
            settings.Indent = True

            Using writer As XmlWriter = XmlWriter.Create(fileName, settings)
                writer.WriteStartDocument()
                writer.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                writer.WriteStartElement("", "Workbook", SpreadsheetNamespace)
                writer.WriteAttributeString("xmlns", "ss", Nothing, SpreadsheetNamespace)

                For Each sheet As Sheet In m_Workbook.Worksheets
                    writer.WriteStartElement("", "Worksheet", SpreadsheetNamespace)
                    writer.WriteAttributeString("ss", "Name", SpreadsheetNamespace, sheet.Name)
                    writer.WriteStartElement("", "Table", SpreadsheetNamespace)

                    For Each column As Column In sheet.Table.Columns
                        writer.WriteStartElement("", "Column", SpreadsheetNamespace)
                        writer.WriteAttributeString("ss", "Index", SpreadsheetNamespace, column.Index.ToString(CultureInfo.InvariantCulture))
                        writer.WriteAttributeString("ss", "Width", SpreadsheetNamespace, column.Width.ToString(CultureInfo.InvariantCulture))
                        writer.WriteEndElement()
                    Next

                    writer.WriteStartElement("", "Row", SpreadsheetNamespace)
                    For Each column As Column In sheet.Table.Columns
                        WriteCell(writer, CellTypeEnum.String, column.Name)
                    Next
                    writer.WriteEndElement()

                    For Each row As Row In sheet.Table.Rows
                        writer.WriteStartElement("", "Row", SpreadsheetNamespace)
                        For Each cell As Cell In row.Cells
                            WriteCell(writer, cell.CellType, Convert.ToString(cell.Value, CultureInfo.CurrentCulture))
                        Next
                        writer.WriteEndElement()
                    Next

                    writer.WriteEndElement()
                    writer.WriteEndElement()
                Next

                writer.WriteEndElement()
                writer.WriteEndDocument()
            End Using
        End Sub

        Private Sub WriteCell(ByVal writer As XmlWriter, ByVal cellType As CellTypeEnum, ByVal text As String)
            writer.WriteStartElement("", "Cell", SpreadsheetNamespace)
            writer.WriteStartElement("", "Data", SpreadsheetNamespace)
            writer.WriteAttributeString("ss", "Type", SpreadsheetNamespace, cellType.ToString())
            writer.WriteString(text)
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Sub

    End Class

End Namespace

Imports System
Imports System.Windows.Forms

Imports Common
Imports Common.Reports

''' <summary>
''' An XLReport to generate excel reports for GenderType
''' </summary>
''' <remarks>This report was generated/modified using Report Studio</remarks>
Public Class GenderTypeReport
    Inherits XLReport

    Private m_Table As Table    '   The table that would hold the rows of data we would be adding

    ''' <summary>
    ''' Default Contructor
    ''' </summary>
    ''' <remarks>Creates an instance of the GenderTypeReport</remarks>
    Public Sub New()
        MyBase.New()
        Name = "GenderTypeReport"
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' A constructor with a Name argument
    ''' </summary>
    ''' <remarks>Creates an instance of the GenderTypeReport</remarks>
    Public Sub New(ByVal Name As String)
        Me.Name = Name
        InitializeColumns()
    End Sub

    ''' <summary>
    ''' Subroutine that creates the columns of the report
    ''' </summary>
    ''' <remarks>Creates the columns of the report based off of Report Studio columns</remarks>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeColumns()
        Dim ws As New Sheet

        ws.Name = "GenderType"
        ws.Table.Name = "GenderType"
        m_Table = ws.Table

        Dim col2, col1 As Column
        
        ' Name
        col2 = New Column
        col2.Name = "Name"
        col2.Index = 1
        col2.Width = 125
        m_Table.Columns.Add(col2)
        
        ' Gender Type
        col1 = New Column
        col1.Name = "Gender Type"
        col1.Index = 2
        col1.Width = 125
        m_Table.Columns.Add(col1)
        
        Workbook.Worksheets.Add(ws)
    End Sub

    ''' <summary>
    ''' Subroutine that is reposible to getting the data rows as designated in 
    ''' FilterBy and OrderBy.
    ''' </summary>
    ''' <remarks>Creates the rows and adds it to the table</remarks>
    Protected Overloads Overrides Sub InitializeRows()
        Dim frm As New ProgressForm(Name)
        Try
            Dim oDBFacade As New Database.GenderTypeFacade
            Dim nCount As Integer

            Dim lstData As List(Of Common.Business.GenderType)
            Dim oRow As Row
            Dim strWhere As String

            strWhere = "[GenderTypeID]<>0 "
            If (FilterBy.Length > 0) Then
                strWhere = strWhere & " AND " & FilterBy
            End If
            strWhere = strWhere & " "
            If OrderBy.Length > 0 Then
                strWhere = strWhere & OrderBy
            End If

            lstData = oDBFacade.GetGenderTypeListWhere(strWhere)

            frm.ProgressIndicator.Minimum = 0
            frm.ProgressIndicator.Maximum = lstData.Count
            frm.Show()
            frm.ShowStatus("Initializing Worksheet(s)...", False)
            frm.TopLevel = True

            oRow = Nothing
            nCount = 1

            For nCount = 0 To lstData.Count - 1
                If frm.IsCancelRequested() Then
                    Return
                End If

                oRow = New Row(nCount)

                Try
                    Dim oGenderType As Common.Business.GenderType = lstData.Item(nCount)

                    'Name
                    Dim col2 As New Cell
                    col2.Value = oGenderType.name.ToString
                    col2.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col2)
                    
                    'GenderType
                    Dim col1 As New Cell
                    col1.Value = oGenderType.gendertypeid.ToString
                    col1.CellType = CellTypeEnum.String
                    oRow.Cells.Add(col1)
                    
                Catch ex As Exception
                    Throw
                End Try

                m_Table.Rows.Add(oRow)
                frm.ShowStatus("Adding rows... (" & nCount.ToString & ") Row(s) added", False)
                frm.ProgressIndicator.Value = nCount
                frm.Refresh()
                Application.DoEvents()
            Next
        Catch ex As Exception
            Dim oFrm As New ErrorDialog(ex.Message)
            oFrm.ShowDialog()
        Finally
            frm.ShowStatus("Done", False)
            frm.ProgressIndicator.Value = frm.ProgressIndicator.Maximum
            frm.Refresh()
            frm.Hide()
            frm.Close()
        End Try
    End Sub
End Class

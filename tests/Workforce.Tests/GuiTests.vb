' Drives the Framework.Gui editors and CityBaseView inside real forms, then checks what reaches
' the record and the database. Answering lets a test run code that opens modal message boxes: a
' Windows Forms timer sets each open modal form's DialogResult and counts it. Editors receive a
' record through IEditorControl.Databind and hand edits back when ValidateChildren runs. CityView
' plays the record form by supplying the Validating handler that copies a name into the city, and
' the last test walks save, refusal, navigation and delete through it.
Imports Common
Imports Common.Business
Imports Framework.Gui

' The view framework (002): field editors and a base view, driven as the record forms drive them.
Public Class GuiTests

    ''' <summary>
    ''' Runs action while a timer gives every message box that opens the answer; returns how many opened.
    ''' </summary>
    Friend Shared Function Answering(ByVal answer As DialogResult, ByVal action As Action) As Integer
        Dim shown As Integer = 0
        ' A Forms timer ticks on the UI thread, so Tick still runs while action is blocked inside
        ' a modal loop; setting DialogResult then closes that form.
        Using t As New System.Windows.Forms.Timer()
            t.Interval = 50
            AddHandler t.Tick, Sub()
                                   ' OpenForms is copied into a list first, so forms that close in
                                   ' response cannot change the collection being looped over.
                                   For Each f As Form In New List(Of Form)(System.Windows.Forms.Application.OpenForms.Cast(Of Form)())
                                       If f.Modal Then f.DialogResult = answer : shown += 1
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        ' Callers compare this count with what they expect, e.g. 1 for a single refusal message.
        Return shown
    End Function

    <Fact>
    Public Sub EditorsBindARecordAndGiveTheEditBack()
        ' The W4 editor lists statuses from the database, so a Status row is inserted first and
        ' its id put on the record.
        TestDatabase.UseFreshDatabase()
        Dim status As New Status()
        status.Name = "Single"
        Dim statusID As Integer = New Database.StatusFacade().InsertStatus(status)
        Dim record As New Employee()
        record.TaxNumber = "123"
        record.Salary = 1500.5
        record.ReviewDate = #3/4/2007#
        record.W4StatusID = statusID

        Using form As New Form()
            Dim tax As New Editors.EmployeeTaxNumber(), salary As New Editors.EmployeeSalary()
            Dim review As New Editors.EmployeeReviewDate(), w4 As New Editors.EmployeeW4StatusID()
            form.Controls.AddRange(New Control() {tax, salary, review, w4})
            form.Show()
            ' Every editor is bound through the interface in one loop.
            For Each editor As IEditorControl In form.Controls
                editor.Databind(record)
            Next
            Assert.Equal("123", tax.Text)
            ' Salary is a Double on the record, but the editor's Value is a Decimal, hence
            ' 1500.5D.
            Assert.Equal(1500.5D, salary.Value)
            ' Only the date part is compared.
            Assert.Equal(#3/4/2007#, review.Value.Date)
            ' The W4 list holds statuses, under the add-new entry.
            Assert.Equal(statusID, w4.SelectedValue)
            Assert.Equal("Single", w4.Editor.Text)
            Assert.Equal("Click to add new Status", w4.Editor.GetItemText(w4.Editor.Items(0)))

            ' An edit reaches the record through the binding once the editor validates, and the
            ' form reads it from the editor as its Validating handlers do.
            tax.Editor.Text = "456"
            salary.Value = 99
            form.ValidateChildren()
            Assert.Equal("456", record.TaxNumber)
            Assert.Equal(99.0, record.Salary)
            Assert.Equal("456", tax.Text)
            ' Value 0 selects index 0, which is the add-new entry rather than a status.
            w4.SelectedValue = 0
            Assert.Equal(0, w4.Editor.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub PlaceholderOfANamelessListShowsItsPrompt()
        TestDatabase.UseFreshDatabase()
        Using form As New Form()
            Dim combo As New Controls.AccrualCombo()
            form.Controls.Add(combo)
            form.Show()
            combo.DataBind()
            ' DoEvents runs the form's pending messages before the first item is read.
            System.Windows.Forms.Application.DoEvents()
            ' The first item's text names the type, Accrual, in the add-new prompt.
            Assert.Equal("Click to add new Accrual", combo.Editor.GetItemText(combo.Editor.Items(0)))
        End Using
    End Sub

    ''' <summary>
    ''' A record form's view: its Validating handler copies the form's fields into the city.
    ''' </summary>
    Private Class CityView
        Inherits CityBaseView

        ''' <summary>
        ''' NameToSave is written into City.Name at the next validation, and Refuse set to True
        ''' cancels that validation.
        ''' </summary>
        Public NameToSave As String
        Public Refuse As Boolean

        Public Sub New()
            AddHandler CityValidating, Sub(s, e)
                                           City.Name = NameToSave
                                           e.Cancel = Refuse
                                       End Sub
        End Sub

        ''' <summary>
        ''' Gives the test the city the view currently holds, including the id Save assigned.
        ''' </summary>
        Public ReadOnly Property Current() As City
            Get
                Return City
            End Get
        End Property

        ''' <summary>
        ''' Wraps record in CityEventArgs and passes it to NotifyChange; the tests then read it back
        ''' through Current.
        ''' </summary>
        Public Sub ShowRecord(ByVal record As City)
            NotifyChange(Me, New ChangeEventArgs(New CityEventArgs(record)))
        End Sub
    End Class

    <Fact>
    Public Sub BaseViewSavesRefusesDeletesAndMovesInIdOrder()
        TestDatabase.UseFreshDatabase()
        Dim facade As New Database.CityFacade()
        Dim view As New CityView()
        Dim ids As New List(Of Integer)
        For Each name As String In New String() {"A", "B", "C"}
            ' Each pass shows a new empty city, sets the name the handler will copy, saves, and
            ' records the id assigned.
            view.ShowRecord(New City())
            view.NameToSave = name
            view.Save()
            ids.Add(view.Current.CityID)
        Next
        Assert.Equal(3, facade.GetAllCities().Count)

        ' Saving while the third city is still current updates it rather than inserting: the name
        ' changes and the count stays at three.
        view.NameToSave = "C2"
        view.Save()
        Assert.Equal("C2", facade.GetCityListWhere("[CityID]=" & ids(2))(0).Name)

        ' A cancelled validation after a passed one is refused with a message, not saved.
        view.ShowRecord(New City())
        view.NameToSave = "Refused"
        view.Refuse = True
        ' Exactly one message box opens and is answered OK, and the city count stays at three.
        Assert.Equal(1, Answering(DialogResult.OK, AddressOf view.Save))
        Assert.Equal(3, facade.GetAllCities().Count)
        view.Refuse = False

        ' Navigation starts from the third city, and previous and next reach its neighbours in id
        ' order.
        view.ShowRecord(facade.GetCityListWhere("[CityID]=" & ids(2))(0))
        view.MoveToPrevious()
        Assert.Equal(ids(1), view.Current.CityID)
        view.MoveToNext()
        Assert.Equal(ids(2), view.Current.CityID)

        view.MoveToPrevious()
        ' The confirmation is answered Yes, so ids(1) is deleted and the view moves on to ids(2).
        Answering(DialogResult.Yes, AddressOf view.Delete)
        Assert.Empty(facade.GetCityListWhere("[CityID]=" & ids(1)))
        Assert.Equal(ids(2), view.Current.CityID)
    End Sub

End Class

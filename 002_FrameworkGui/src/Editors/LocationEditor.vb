' Builds one labelled editor per location field, each implementing IEditorControl so a form can
' pass the same record to every control through Databind. The text controls bind their inner
' Editor's Text to a column of that record, clearing older bindings first. LocationCompanyID and
' LocationCountryID instead load every company or country on the control's thread and put an
' add-new placeholder at the head of the list. They then select the record's key once, with no
' binding. Both combo editors end quietly on any exception, keeping whatever list and selection
' they had reached.
Imports Common

Namespace Editors

  <Serializable()> _
  Public Class LocationAddress1
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      ' Layout is held while the caption is set, and ResumeLayout(False) ends the hold without
      ' forcing a layout pass.
      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Address1"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      ' Clear first, so that a later Databind on another record does not add a second Text
      ' binding, which Windows Forms rejects with an ArgumentException.
      Me.Editor.DataBindings.Clear()
      ' Edits to Text are written back to Address1 on the record when the Editor validates, which
      ' is the default update mode of a binding.
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.Address1)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class LocationAddress2
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Address2"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.Address2)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class LocationAddress3
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Address3"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.Address3)

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' Location.CompanyID is a Foreign Key Field
  ''' </summary>
  <Serializable()> _
  Public Class LocationCompanyID
    Inherits XPComboLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Company"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      ' Every exception below stops here: a record that is not a Location, a null record, an
      ' exception from the factory, or Invoke before the handle exists. The control keeps whatever
      ' list and selection it had reached, and the caller is not told.
      Try

        '
        ' Companies
        '
        Me.Editor.DataBindings.Clear()

        ' Loading comes first, because SelectedValue is matched against the CompanyID member of
        ' the list now in place. If it were set earlier, it would have no item to find.
        DataBind()
        ' With no binding, this is a one-time selection. Choosing another company later is not
        ' written to the Location by this method.
        Editor.SelectedValue = DirectCast(o, Common.Business.Location).CompanyID

      Catch ex As Exception
        '
        ' Do nothing
        '
      End Try

    End Sub

    Public Sub DataBind()
      ' Invoke runs LoadDatasource on the thread that created the control's handle and blocks
      ' until it returns, so the list is loaded when the next line of Databind runs.
      Me.Invoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()
      ' A new factory and a new list are made on every load, so each Databind shows the companies
      ' returned at that moment.
      Dim factory As New Database.CompanyFacade
      Dim o As List(Of Common.Business.Company) = factory.GetAllCompanies

      '
      ' Allow a new company item to be added and
      ' add the Start New Company option to datasource
      '
      Me.AllowAddNewItem = True

      Dim n As New Common.Business.Company
      n.Name = "Click to add new Company"
      ' The placeholder has only a Name set and sits at index 0, ahead of the real rows. If three
      ' companies come back, the list holds four items, with the real companies at 1 to 3.
      o.Insert(0, n)

      ' Assigning DataSource and the member names moves the selection, so the selection handler is
      ' off during those changes and is put back only after the list is fully set up.
      RemoveSelectionHandler()
      Editor.DataSource = o
      ' DisplayMember shows each item's Name, the placeholder's included, while ValueMember makes
      ' SelectedValue carry CompanyID.
      Editor.DisplayMember = Database.Columns.Company.Name
      Editor.ValueMember = Database.Columns.Company.CompanyID
      AddSelectionHandler()

    End Sub

    ''' <summary>
    ''' A parameterless delegate with LoadDatasource's signature, which is what Invoke is handed.
    ''' </summary>
    Public Delegate Sub InitializeData()

#End Region

  End Class

  ''' <summary>
  ''' Location.CountryID is a Foreign Key Field
  ''' </summary>
  <Serializable()> _
  Public Class LocationCountryID
    Inherits XPComboLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Country"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      ' Same handling as the company list: any exception, including a cast of a record that is not
      ' a Location, stops here silently at whatever state was reached.
      Try

        '
        ' Countries
        '
        Me.Editor.DataBindings.Clear()

        DataBind()
        ' This runs only after the country list exists, because CountryID is matched against that
        ' list's ValueMember.
        Editor.SelectedValue = DirectCast(o, Common.Business.Location).CountryID

      Catch ex As Exception
        '
        ' Do nothing
        '
      End Try

    End Sub

    Public Sub DataBind()
      Me.Invoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()
      Dim factory As New Database.CountryFacade
      Dim o As List(Of Common.Business.Country) = factory.GetAllCountries

      '
      ' Allow a new country item to be added and
      ' add the Start New Country option to datasource
      '
      Me.AllowAddNewItem = True

      Dim n As New Common.Business.Country
      n.Name = "Click to add new Country"
      ' The placeholder goes at index 0. If ten countries come back, the eleven-item list has the
      ' real countries at 1 to 10.
      o.Insert(0, n)

      ' As with the company list, the handler stays off until DataSource, DisplayMember and
      ' ValueMember are all set.
      RemoveSelectionHandler()
      Editor.DataSource = o
      Editor.DisplayMember = Database.Columns.Country.Name
      Editor.ValueMember = Database.Columns.Country.CountryID
      AddSelectionHandler()

    End Sub

    Public Delegate Sub InitializeData()

#End Region

  End Class

  <Serializable()> _
  Public Class LocationFaxNumber
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Fax Number"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      ' Same clear-then-add order as the address fields, tying the Editor's Text to FaxNumber.
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.FaxNumber)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class LocationLocality
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Locality"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.Locality)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class LocationName
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Name"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.Name)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class LocationPhone1
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Phone1"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.Phone1)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class LocationPhone2
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Phone2"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.Phone2)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class LocationPostalCode
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Postal Code"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.PostalCode)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class LocationShortName
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Short Name"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.ShortName)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class LocationTerritory
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      ' Label
      '
      Me.Label = "Territory"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      ' Like the other text fields, this binds Text, so the Territory value is shown and edited
      ' through the Editor's text.
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Location.Territory)

    End Sub

#End Region

  End Class

End Namespace

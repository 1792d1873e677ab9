' Windows Forms under Mono keeps one message loop, so the tests that make forms run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives SortControl as Form1 and a user do: a table as DataTableSource, fields chosen in its
''' combos and its buttons pressed.
''' </summary>
Public Class SortControlTests
    Implements IDisposable

    Private ReadOnly frm As New Form
    Private ReadOnly ctl As New SortControl.SortControl
    Private ReadOnly table As New DataTable

    Public Sub New()
        table.Columns.Add("A")
        table.Columns.Add("B")
        table.Columns.Add("C")
        frm.Controls.Add(ctl)
        frm.Show()
        ' Each test starts with columns A, B and C listed on all four levels and every level
        ' blank.
        ctl.DataTableSource = table
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub

    Private Function Combo(ByVal name As String) As ComboBox
        Return CType(ctl.Controls(name), ComboBox)
    End Function

    ' The entries of a combo as shown, joined by "|".
    Private Function Listed(ByVal name As String) As String
        Dim shown As New ArrayList
        For Each entry As Object In Combo(name).Items
            shown.Add(Combo(name).GetItemText(entry))
        Next
        ' The blank entry shows as empty text, so a full list reads "|A|B|C".
        Return String.Join("|", CType(shown.ToArray(GetType(String)), String()))
    End Function

    Private Function Shown(ByVal name As String) As String
        Return Combo(name).GetItemText(Combo(name).SelectedItem)
    End Function

    Private Sub Choose(ByVal level As Integer, ByVal field As String, ByVal order As String)
        ' Selects by the shown text, so a field with a caption must be chosen by its caption.
        Combo("cboField" & level).SelectedIndex = Combo("cboField" & level).FindStringExact(field)
        Combo("cboOrder" & level).SelectedItem = order
    End Sub

    Private Sub Press(ByVal name As String)
        CType(ctl.Controls(name), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Assigns through the function's own name, which is also its return value.
    ''' </summary>
    Private Function Item(ByVal fieldName As String, ByVal orderBy As String) As SortControl.SortControl.SortFieldsArrayListItem
        Item.FieldName = fieldName
        Item.OrderBy = orderBy
    End Function

    <Fact>
    Public Sub ColumnsAppearOnEveryLevelAndNothingEmptiesThem()
        For level As Integer = 1 To 4
            Assert.Equal("|A|B|C", Listed("cboField" & level))
        Next

        ctl.DataTableSource = Nothing
        For level As Integer = 1 To 4
            Assert.Equal(0, Combo("cboField" & level).Items.Count)
        Next
    End Sub

    <Fact>
    Public Sub SortedCombosListTheCaptionsInOrder()
        ctl.SortedCombos = True
        ctl.SetCaption("A", "Z")
        ' Sorted orders the entries by caption: A now shows as Z and goes last, while the empty
        ' blank entry stays first.
        Assert.Equal("|B|C|Z", Listed("cboField1"))
    End Sub

    <Fact>
    Public Sub OKBuildsTheSortFromTheLevelsWithTheRealNames()
        Dim pressed As Integer = 0
        AddHandler ctl.OnOKPressed, Sub() pressed += 1
        ctl.SetCaption("B", "Bee")
        Choose(1, "Bee", "DESC")
        ' Level 2 stays blank, so the build skips it.
        Choose(3, "A", "ASC")

        Press("btnOK")

        Assert.Equal(1, pressed)
        ' The sort holds the column name B, not its caption Bee.
        Assert.Equal("B DESC, A ASC", ctl.SortString)
        Assert.Equal(New Object() {Item("B", "DESC"), Item("A", "ASC")}, ctl.SortFieldsArrayList.ToArray())
    End Sub

    <Fact>
    Public Sub TheSameFieldTwiceRaisesOnErrorSorting()
        Dim pressed As Integer = 0
        Dim errors As Integer = 0
        AddHandler ctl.OnOKPressed, Sub() pressed += 1
        AddHandler ctl.OnErrorSorting, Sub() errors += 1
        Choose(1, "A", "ASC")
        ' This first OK succeeds, so the counts below show that only the second press fails.
        Press("btnOK")
        Choose(2, "A", "DESC")

        Press("btnOK")

        Assert.Equal(1, pressed)
        Assert.Equal(1, errors)
        Assert.Contains("A", ctl.ErrorMsg)
        Assert.Equal("", ctl.SortString)
        ' The failed build empties the sort rather than keeping the one from the first OK.
        Assert.Empty(ctl.SortFieldsArrayList)
    End Sub

    <Fact>
    Public Sub AListSetInCodeShowsOnTheLevelsAndCancelBringsItBack()
        ' X is not a column, so A moves up to level 2.
        ctl.SortFieldsArrayList = New ArrayList(New Object() {Item("C", "DESC"), Item("X", "DESC"), Item("A", "ASC")})

        Assert.Equal("C DESC, A ASC", ctl.SortString)
        Choose(1, "B", "ASC")
        Choose(3, "C", "DESC")
        ' Cancel drops the choices made on levels 1 and 3 and shows the last built sort again.
        Press("btnCancel")

        Assert.Equal(New String() {"C", "DESC", "A", "ASC", ""}, New String() {Shown("cboField1"), Shown("cboOrder1"), Shown("cboField2"), Shown("cboOrder2"), Shown("cboField3")})
        Assert.Equal("C DESC, A ASC", ctl.SortString)
    End Sub

    <Fact>
    Public Sub SetFieldVisibleTakesAFieldOutAndPutsItBack()
        ' B is on level 1 when it is hidden.
        Choose(1, "B", "ASC")

        ctl.SetFieldVisible("B", False)
        ' A new table refills the lists; the hidden name still applies to it.
        ctl.DataTableSource = table.Copy()
        Assert.Equal("|A|C", Listed("cboField1"))
        Assert.Equal("|A|C", Listed("cboField4"))

        ' Showing B again puts it back in its column position.
        ctl.SetFieldVisible("B", True)
        Assert.Equal("|A|B|C", Listed("cboField1"))
    End Sub
End Class

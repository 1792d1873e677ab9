''' <summary>
''' The program's own forms, reading ΜΑΘΗΤΕΣ.MDB through the Jet stand-in.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' A new Form1 is made and shown for each test, so no test sees another's choices.
    ''' </summary>
    Private ReadOnly frm As New Form1

    Public Sub New()
        frm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
        ' StudentIDs sets this shared value before making Form2; clearing it keeps one test's sort
        ' from reaching the next.
        strSortString = ""
    End Sub

    Private Function Combo(ByVal name As String) As ComboBox
        ' Relies on SortControl naming its combos cboField1 to cboField4 and cboOrder1 to
        ' cboOrder4.
        Return CType(frm.SortControl1.Controls(name), ComboBox)
    End Function

    Private Function Shown(ByVal name As String) As String
        Return Combo(name).GetItemText(Combo(name).SelectedItem)
    End Function

    <Fact>
    Public Sub StartLoadsTheStudentsIntoTheFieldLists()
        Assert.Equal("Students", frm.SortControl1.DataTableSource.TableName)
        Assert.Equal(7, frm.SortControl1.DataTableSource.Rows.Count)
        ' Fourteen entries are the blank entry plus thirteen columns; ID at index 1 makes it the
        ' first column.
        Assert.Equal(14, Combo("cboField4").Items.Count)
        Assert.Equal(1, Combo("cboField1").FindStringExact("ID"))
        Assert.NotEqual(-1, Combo("cboField1").FindStringExact("ΕΠΩΝΥΜΟ"))
    End Sub

    <Fact>
    Public Sub FillByCodeAndTheCaptionButtonSetTheLevels()
        frm.btnFillByCode.PerformClick()
        Assert.Equal("ΕΠΩΝΥΜΟ DESC, ΟΝΟΜΑ ASC", frm.SortControl1.SortString)
        Assert.Equal("ΕΠΩΝΥΜΟ", Shown("cboField1"))

        frm.btnChangeCaption.PerformClick()
        ' Only the shown text changes; the rebuilt SortString below still uses the column names.
        Assert.Equal("SURNAME", Shown("cboField1"))
        frm.SortControl1.CreateSortStringAndCollection()
        Assert.Equal("ΕΠΩΝΥΜΟ DESC, ΟΝΟΜΑ ASC", frm.SortControl1.SortString)
    End Sub

    <Fact>
    Public Sub HidingIDAndResettingTheSourceChangeTheFieldLists()
        frm.btnSetVisibleID.PerformClick()
        Assert.Equal(-1, Combo("cboField1").FindStringExact("ID"))

        frm.btnResetSort.PerformClick()
        Assert.Null(frm.SortControl1.DataTableSource)
        Assert.Equal(0, Combo("cboField1").Items.Count)

        frm.btnFillByCode.PerformClick()
        ' Hiding is kept by name across the reset, so the refilled lists hold the blank entry plus
        ' twelve columns.
        Assert.Equal(13, Combo("cboField1").Items.Count)
        Assert.Equal("ΕΠΩΝΥΜΟ DESC, ΟΝΟΜΑ ASC", frm.SortControl1.SortString)
    End Sub

    Private Function StudentIDs(ByVal sortString As String) As Object()
        strSortString = sortString
        Using frm2 As New Form2
            frm2.Show()
            Dim ids As New ArrayList
            ' Rows are read in the order the table bound to the grid holds them.
            For Each row As DataRow In CType(frm2.DataGrid1.DataSource, DataSet).Tables(frm2.DataGrid1.DataMember).Rows
                ids.Add(CInt(row("ID")))
            Next
            Return ids.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub Form2ShowsTheStudentsInTheSortStringsOrder()
        Assert.Equal(New Object() {4, 1, 6, 3, 2, 7, 5}, StudentIDs("ΕΠΩΝΥΜΟ DESC, ΟΝΟΜΑ ASC"))
        ' An empty sort string leaves the rows in ID order.
        Assert.Equal(New Object() {1, 2, 3, 4, 5, 6, 7}, StudentIDs(""))
    End Sub
End Class

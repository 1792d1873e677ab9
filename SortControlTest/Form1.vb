Imports System.Data.OleDb

Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Entry point; Windows Forms needs the STA thread model for its UI thread.
    ''' </summary>
    <STAThread()> Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Dim strConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=ΜΑΘΗΤΕΣ.MDB"
    Dim daStudents As OleDbDataAdapter
    Dim dsStudents As DataSet

#Region " Admin Functions "

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        daStudents = New OleDbDataAdapter("Select * from ΜΑΘΗΤΕΣ", strConn)
        dsStudents = New DataSet
        ' The "Students" table name is used again whenever the table is read back from the
        ' DataSet.
        daStudents.Fill(dsStudents, "Students")

        ' ***** Special Case - Use of Bound DataTable as DataTableSource
        ' ***** Autopopulate the SortList based on the bound table's Fields
        SortControl1.DataTableSource = dsStudents.Tables("Students")

    End Sub
#End Region


#Region " Event Handlers from SortControl "
    Private Sub SortControl1_OnOKPressed() Handles SortControl1.OnOKPressed
        DisplaySorting()
    End Sub

    'Process the event of the control to handle an invalid sort definition
    Private Sub SortControl1_OnErrorSorting() Handles SortControl1.OnErrorSorting
        MsgBox(SortControl1.ErrorMsg)
    End Sub

#End Region

#Region " Test Buttons "

    'This sub needs the caller only to set the DataTableSource for autopopulation of the SortFieldsArrayList.
    'Not to fill it
    Private Sub btnCreateSorting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateSorting.Click
        ' ***** Calling this sub to force creation of the SortString and other collections.
        SortControl1.CreateSortStringAndCollection()
        DisplaySorting()

    End Sub

    Private Sub btnFillByCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillByCode.Click
        'In order to fill the sort collections you must set the DataTableSource
        If SortControl1.DataTableSource Is Nothing Then
            SortControl1.DataTableSource = dsStudents.Tables("Students")
        End If

        ' ***** Use of My Own Structure to fill the ArrayList that contains the sorting info
        ' ***** Can be used to override the autopopluation of the SortFieldsArrayList
        'Rule 1 : The SortFieldsArrayList that fills must be declared as ArrayList
        'Rule 2 : Its items must be of type SortControl.SortFieldsArrayListItem
        Dim arlstItems As New ArrayList
        ' The item type is a structure, so its fields can be set without New and each Add stores a
        ' separate copy.
        Dim SortFieldsArrayListItem As SortControl.SortControl.SortFieldsArrayListItem
        SortFieldsArrayListItem.FieldName = "ΕΠΩΝΥΜΟ"
        SortFieldsArrayListItem.OrderBy = "DESC"
        arlstItems.Add(SortFieldsArrayListItem)
        SortFieldsArrayListItem = Nothing

        SortFieldsArrayListItem = New SortControl.SortControl.SortFieldsArrayListItem
        SortFieldsArrayListItem.FieldName = "ΟΝΟΜΑ"
        SortFieldsArrayListItem.OrderBy = "ASC"
        arlstItems.Add(SortFieldsArrayListItem)
        SortFieldsArrayListItem = Nothing

        'Rule 3 : Assign the filled SortFieldsArrayList 
        SortControl1.SortFieldsArrayList = arlstItems

    End Sub

    Private Sub ChangeCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeCaption.Click
        'There are times that we want to change the caption of a field.
        SortControl1.SetCaption("ΕΠΩΝΥΜΟ", "SURNAME")
    End Sub
#End Region

    Private Sub DisplaySorting()
        Dim arlistSort As ArrayList = SortControl1.SortFieldsArrayList
        Dim SortFieldsArrayListItem As SortControl.SortControl.SortFieldsArrayListItem

        Dim strMSG As String = "Sort ArrayList" & vbCrLf & vbCrLf
        MsgBox("Sort String for SQL : " & SortControl1.SortString)
        ' An empty list leaves only the header in the message.
        For ctr As Integer = 0 To arlistSort.Count - 1
            SortFieldsArrayListItem = CType(arlistSort.Item(ctr), SortControl.SortControl.SortFieldsArrayListItem)
            strMSG &= SortFieldsArrayListItem.FieldName & " " & SortFieldsArrayListItem.OrderBy & vbCrLf
        Next
        MsgBox(strMSG)
        arlistSort = Nothing

        ' Set the shared string before creating Form2, because Form2 reads it in its Load handler.
        strSortString = SortControl1.SortString
        Dim frm2 As New Form2
        frm2.ShowDialog()
        ' ShowDialog does not dispose the form on close, so it is disposed here.
        frm2.Dispose()

    End Sub

    Private Sub btnResetSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetSort.Click
        ' Clears the control's source; Fill by code sets it again from the loaded table.
        SortControl1.DataTableSource = Nothing
    End Sub

    Private Sub btnSetVisibleID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVisibleID.Click
        SortControl1.SetFieldVisible("ID", False)
    End Sub
End Class

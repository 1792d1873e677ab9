' Loads the student rows from the Jet database, ordered by the shared sort string that Form1 sets
' just before showing this dialog, and binds them to the grid.
Imports System.Data.OleDb

Partial Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim strConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=ΜΑΘΗΤΕΣ.MDB"
    Dim daStudents As OleDbDataAdapter
    Dim dsStudents As DataSet

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty sort string leaves out the ORDER BY clause.
        Dim strSelect As String = "Select * from ΜΑΘΗΤΕΣ" & IIf(strSortString.Length > 0, " order by " & strSortString, "")
        daStudents = New OleDbDataAdapter(strSelect, strConn)
        dsStudents = New DataSet
        daStudents.Fill(dsStudents, "Students")

        ' DataMember must match the table name used in Fill.
        DataGrid1.DataSource = dsStudents
        DataGrid1.DataMember = "Students"

    End Sub
End Class

''' <summary>
''' Shared between forms; when empty, Form2 loads the rows unsorted.
''' </summary>
Module Module1
    'Used to pass the sort string to the DataGrid form that shows the results
    Public strSortString As String = ""
End Module

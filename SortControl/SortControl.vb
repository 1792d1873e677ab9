''' <summary>
''' A sort definition of up to four levels, one under another: each a field of DataTableSource and an
''' order, ASC or DESC. OK builds SortString and SortFieldsArrayList from the levels.
''' </summary>
Public Class SortControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' One sort level: the column name and "ASC" or "DESC".
    ''' </summary>
    Public Structure SortFieldsArrayListItem
        Public FieldName As String
        Public OrderBy As String
    End Structure

    Public Event OnOKPressed()
    'Raised when the levels hold an invalid sort definition; ErrorMsg tells why
    Public Event OnErrorSorting()

    ''' <summary>
    ''' Number of levels; the arrays, loops and combo layout follow it, but the button positions and
    ''' the control size are fixed for four levels.
    ''' </summary>
    Private Const LEVELS As Integer = 4

    Private lblLevels(LEVELS - 1) As Label
    ''' <summary>
    ''' Index i is level i + 1 on screen; lblLevels, cboFields and cboOrders line up by index.
    ''' </summary>
    Private cboFields(LEVELS - 1) As ComboBox
    Private cboOrders(LEVELS - 1) As ComboBox
    Private WithEvents btnOK As New Button
    Private WithEvents btnCancel As New Button

    Private m_DataTableSource As DataTable
    ''' <summary>
    ''' Replaced by a new list on every build or reset rather than cleared; the getter hands out the
    ''' list itself.
    ''' </summary>
    Private m_SortFieldsArrayList As New ArrayList
    Private m_SortString As String = ""
    ''' <summary>
    ''' Emptied at the start of every build and set only when a field is on two levels; btnOK_Click
    ''' reads it to decide whether OK is raised.
    ''' </summary>
    Private m_ErrorMsg As String
    Private m_SortedCombos As Boolean
    Private m_VisibleBtnOK As Boolean = True
    Private m_VisibleBtnCancel As Boolean = True
    ' Kept by field name, so that they hold before a table is set and across tables.
    Private m_Captions As New Hashtable
    ''' <summary>
    ''' Column names left out of the field lists; SetFieldVisible removes before it adds, so each
    ''' name is held at most once.
    ''' </summary>
    Private m_HiddenFields As New ArrayList

    ' An entry of a field combo: shown by its caption, read by its column name ("" for no field).
    Private Class FieldItem
        Public Name As String
        Public Caption As String

        Public Sub New(ByVal name As String, ByVal caption As String)
            Me.Name = name
            Me.Caption = caption
        End Sub

        ''' <summary>
        ''' The caption is what the ComboBox shows, and what FindStringExact and GetItemText match
        ''' against.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Caption
        End Function
    End Class

    Public Sub New()
        MyBase.New()
        For i As Integer = 0 To LEVELS - 1
            ' Levels are 48 pixels apart: the fourth starts at 152 and its combos end at 191,
            ' above the buttons at 212.
            Dim top As Integer = 8 + i * 48
            lblLevels(i) = New Label
            lblLevels(i).Text = "Ταξινόμηση " & (i + 1)
            lblLevels(i).Location = New Point(8, top)
            lblLevels(i).Size = New Size(272, 16)
            cboFields(i) = New ComboBox
            ' Callers find the combos through Controls(name) by these names, as the tests do;
            ' cboField1 to cboField4 number the levels from the top.
            cboFields(i).Name = "cboField" & (i + 1)
            cboFields(i).DropDownStyle = ComboBoxStyle.DropDownList
            cboFields(i).Location = New Point(8, top + 18)
            cboFields(i).Size = New Size(184, 21)
            cboOrders(i) = New ComboBox
            cboOrders(i).Name = "cboOrder" & (i + 1)
            cboOrders(i).DropDownStyle = ComboBoxStyle.DropDownList
            cboOrders(i).Items.AddRange(New Object() {"ASC", "DESC"})
            cboOrders(i).SelectedIndex = 0
            cboOrders(i).Location = New Point(200, top + 18)
            cboOrders(i).Size = New Size(80, 21)
            Me.Controls.AddRange(New Control() {lblLevels(i), cboFields(i), cboOrders(i)})
        Next
        btnOK.Name = "btnOK"
        btnOK.Text = "OK"
        btnOK.Location = New Point(120, 212)
        btnOK.Size = New Size(76, 28)
        btnCancel.Name = "btnCancel"
        btnCancel.Text = "Άκυρο"
        btnCancel.Location = New Point(204, 212)
        btnCancel.Size = New Size(76, 28)
        Me.Controls.AddRange(New Control() {btnOK, btnCancel})
        Me.Size = New Size(288, 256)
    End Sub

#Region " Sorting "

    ' Setting a table lists its columns on every level and starts the levels empty; Nothing empties the lists.
    Public Property DataTableSource() As DataTable
        Get
            Return m_DataTableSource
        End Get
        Set(ByVal Value As DataTable)
            m_DataTableSource = Value
            ' The items are cleared before FillFieldCombos runs, so it finds no level selected and
            ' every level starts blank instead of keeping a field of the old table; orders go back
            ' to ASC.
            For i As Integer = 0 To LEVELS - 1
                cboFields(i).Items.Clear()
                cboOrders(i).SelectedIndex = 0
            Next
            FillFieldCombos()
            ' The old sort is dropped without a rebuild, so SortString stays "" until the next
            ' build.
            m_SortFieldsArrayList = New ArrayList
            m_SortString = ""
        End Set
    End Property

    ' The levels as items of SortFieldsArrayListItem. Set shows the items on the levels in order,
    ' skipping a field that the lists lack, and builds the sort from them.
    Public Property SortFieldsArrayList() As ArrayList
        Get
            Return m_SortFieldsArrayList
        End Get
        Set(ByVal Value As ArrayList)
            Dim level As Integer = 0
            For Each item As SortFieldsArrayListItem In Value
                ' An item whose field is not listed, because it is absent or hidden, takes no
                ' level, so later items move up; items after the fourth are ignored. Example: C
                ' DESC, X DESC, A ASC on columns A, B, C puts C DESC on level 1 and A ASC on level
                ' 2. A field given twice lands on two levels, and the build below then fails as a
                ' duplicate.
                If level < LEVELS AndAlso SelectField(level, item.FieldName) Then
                    cboOrders(level).SelectedItem = item.OrderBy
                    level += 1
                End If
            Next
            ' The remaining levels go to the blank entry and ASC; when the lists are empty
            ' SelectField finds nothing and those levels stay as they are.
            For i As Integer = level To LEVELS - 1
                SelectField(i, "")
                cboOrders(i).SelectedIndex = 0
            Next
            ' The sort is rebuilt from what the levels now show, not from Value.
            CreateSortStringAndCollection()
        End Set
    End Property

    ' "FIELD ORDER" of each level with a field, joined by ", ", for an SQL ORDER BY.
    Public ReadOnly Property SortString() As String
        Get
            Return m_SortString
        End Get
    End Property

    Public Property ErrorMsg() As String
        Get
            Return m_ErrorMsg
        End Get
        Set(ByVal Value As String)
            m_ErrorMsg = Value
        End Set
    End Property

    ' Reads the levels top to bottom into SortString and SortFieldsArrayList. A field chosen on two
    ' levels leaves both empty, sets ErrorMsg and raises OnErrorSorting.
    Public Sub CreateSortStringAndCollection()
        m_ErrorMsg = ""
        Dim items As New ArrayList
        Dim sortString As String = ""
        For i As Integer = 0 To LEVELS - 1
            Dim item As SortFieldsArrayListItem
            ' A blank level gives "" and is skipped, so gaps are allowed: B DESC on level 1,
            ' nothing on level 2 and A ASC on level 3 build "B DESC, A ASC".
            item.FieldName = SelectedFieldName(i)
            item.OrderBy = CStr(cboOrders(i).SelectedItem)
            If item.FieldName <> "" Then
                ' Only earlier levels are in items, so the message names the lower of the two
                ' levels by the caption it shows.
                For Each chosen As SortFieldsArrayListItem In items
                    If chosen.FieldName = item.FieldName Then
                        m_ErrorMsg = "Το πεδίο " & cboFields(i).SelectedItem.ToString() & " έχει επιλεγεί σε περισσότερα από ένα επίπεδα ταξινόμησης."
                        ' Both results are emptied, but the combos keep their choices so the user
                        ' can change them.
                        m_SortFieldsArrayList = New ArrayList
                        m_SortString = ""
                        RaiseEvent OnErrorSorting()
                        Exit Sub
                    End If
                Next
                items.Add(item)
                ' The first term gets no leading separator; the column name is used, never the
                ' caption.
                sortString &= IIf(sortString = "", "", ", ") & item.FieldName & " " & item.OrderBy
            End If
        Next
        ' Reached only when no level repeats a field.
        m_SortFieldsArrayList = items
        m_SortString = sortString
    End Sub

    Public Sub SetCaption(ByVal fieldName As String, ByVal caption As String)
        ' Adds or replaces the caption by column name, so it is kept even for a column the current
        ' table lacks. The refill shows it at once, and each level keeps its field because levels
        ' are matched by name.
        m_Captions(fieldName) = caption
        FillFieldCombos()
    End Sub

    Public Sub SetFieldVisible(ByVal fieldName As String, ByVal visible As Boolean)
        ' ArrayList.Remove does nothing when the name is absent, so any sequence of calls leaves
        ' one entry or none.
        m_HiddenFields.Remove(fieldName)
        If Not visible Then
            m_HiddenFields.Add(fieldName)
        End If
        ' A level whose field is now hidden drops to blank, but SortString and SortFieldsArrayList
        ' keep the old sort until the next build.
        FillFieldCombos()
    End Sub

    Public Property SortedCombos() As Boolean
        Get
            Return m_SortedCombos
        End Get
        Set(ByVal Value As Boolean)
            m_SortedCombos = Value
            ' Only the field combos are sorted; the order combos keep ASC before DESC.
            For Each cbo As ComboBox In cboFields
                cbo.Sorted = Value
            Next
            FillFieldCombos()
        End Set
    End Property

    ' Lists the blank entry and the visible columns of DataTableSource on every level; a level keeps
    ' its field while that is listed, else it becomes blank.
    Private Sub FillFieldCombos()
        For i As Integer = 0 To LEVELS - 1
            ' Read before Clear, because clearing drops the selection; the field is chosen again
            ' below if it is still listed.
            Dim fieldName As String = SelectedFieldName(i)
            cboFields(i).Items.Clear()
            If Not m_DataTableSource Is Nothing Then
                ' Entry 0 is the blank that stands for no field on this level.
                cboFields(i).Items.Add(New FieldItem("", ""))
                For Each col As DataColumn In m_DataTableSource.Columns
                    ' Hidden names and captions are looked up by column name, so they apply to any
                    ' table that has that column.
                    If Not m_HiddenFields.Contains(col.ColumnName) Then
                        If m_Captions.ContainsKey(col.ColumnName) Then
                            cboFields(i).Items.Add(New FieldItem(col.ColumnName, CStr(m_Captions(col.ColumnName))))
                        Else
                            cboFields(i).Items.Add(New FieldItem(col.ColumnName, col.ColumnName))
                        End If
                    End If
                Next
                ' Matched by name, so a caption change does not lose the level's field.
                If Not SelectField(i, fieldName) Then
                    cboFields(i).SelectedIndex = 0
                End If
            End If
        Next
    End Sub

    Private Function SelectedFieldName(ByVal level As Integer) As String
        ' No selection, as when the lists are empty, reads as no field.
        If cboFields(level).SelectedItem Is Nothing Then
            Return ""
        End If
        Return CType(cboFields(level).SelectedItem, FieldItem).Name
    End Function

    Private Function SelectField(ByVal level As Integer, ByVal fieldName As String) As Boolean
        ' Compares column names, not captions; when the name is not listed it returns False and
        ' leaves the selection as it was.
        For Each entry As FieldItem In cboFields(level).Items
            If entry.Name = fieldName Then
                cboFields(level).SelectedItem = entry
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        CreateSortStringAndCollection()
        ' When this is not empty, OnErrorSorting has already been raised.
        If m_ErrorMsg = "" Then
            RaiseEvent OnOKPressed()
        End If
    End Sub

    ' Puts the levels back to the last sort built, dropping the choices made since.
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Runs the setter on the last built list, which shows it on the levels again and rebuilds
        ' the same sort; after a failed build that list is empty, so every level goes blank.
        SortFieldsArrayList = m_SortFieldsArrayList
    End Sub

#End Region

#Region " Look "

    Public Property VisibleBtnOK() As Boolean
        Get
            Return m_VisibleBtnOK
        End Get
        Set(ByVal Value As Boolean)
            m_VisibleBtnOK = Value
            btnOK.Visible = Value
        End Set
    End Property

    Public Property VisibleBtnCancel() As Boolean
        Get
            Return m_VisibleBtnCancel
        End Get
        Set(ByVal Value As Boolean)
            m_VisibleBtnCancel = Value
            btnCancel.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Each look property writes every control of its group and reads back from the level-one
    ''' control.
    ''' </summary>
    Public Property BackColorLabels() As Color
        Get
            Return lblLevels(0).BackColor
        End Get
        Set(ByVal Value As Color)
            For Each lbl As Label In lblLevels
                lbl.BackColor = Value
            Next
        End Set
    End Property

    Public Property ForeColorLabels() As Color
        Get
            Return lblLevels(0).ForeColor
        End Get
        Set(ByVal Value As Color)
            For Each lbl As Label In lblLevels
                lbl.ForeColor = Value
            Next
        End Set
    End Property

    Public Property FontLabels() As Font
        Get
            Return lblLevels(0).Font
        End Get
        Set(ByVal Value As Font)
            For Each lbl As Label In lblLevels
                lbl.Font = Value
            Next
        End Set
    End Property

    Public Property ForeColorCombos() As Color
        Get
            Return cboFields(0).ForeColor
        End Get
        Set(ByVal Value As Color)
            For Each cbo As ComboBox In cboFields
                cbo.ForeColor = Value
            Next
        End Set
    End Property

    Public Property FontCombos() As Font
        Get
            Return cboFields(0).Font
        End Get
        Set(ByVal Value As Font)
            For Each cbo As ComboBox In cboFields
                cbo.Font = Value
            Next
        End Set
    End Property

    Public Property BackColorAscDesc() As Color
        Get
            Return cboOrders(0).BackColor
        End Get
        Set(ByVal Value As Color)
            For Each cbo As ComboBox In cboOrders
                cbo.BackColor = Value
            Next
        End Set
    End Property

    Public Property ForeColorAscDesc() As Color
        Get
            Return cboOrders(0).ForeColor
        End Get
        Set(ByVal Value As Color)
            For Each cbo As ComboBox In cboOrders
                cbo.ForeColor = Value
            Next
        End Set
    End Property

    Public Property FontAscDesc() As Font
        Get
            Return cboOrders(0).Font
        End Get
        Set(ByVal Value As Font)
            For Each cbo As ComboBox In cboOrders
                cbo.Font = Value
            Next
        End Set
    End Property

    ''' <summary>
    ''' The button properties set OK and Cancel together and read from OK.
    ''' </summary>
    Public Property BackColorButtons() As Color
        Get
            Return btnOK.BackColor
        End Get
        Set(ByVal Value As Color)
            btnOK.BackColor = Value
            btnCancel.BackColor = Value
        End Set
    End Property

    Public Property ForeColorButtons() As Color
        Get
            Return btnOK.ForeColor
        End Get
        Set(ByVal Value As Color)
            btnOK.ForeColor = Value
            btnCancel.ForeColor = Value
        End Set
    End Property

    Public Property FontButtons() As Font
        Get
            Return btnOK.Font
        End Get
        Set(ByVal Value As Font)
            btnOK.Font = Value
            btnCancel.Font = Value
        End Set
    End Property

#End Region

End Class

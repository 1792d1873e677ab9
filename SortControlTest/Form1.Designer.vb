Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents btnCreateSorting As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SortControl1 As SortControl.SortControl
    Friend WithEvents btnSetVisibleID As System.Windows.Forms.Button
    Friend WithEvents btnFillByCode As System.Windows.Forms.Button
    Friend WithEvents btnChangeCaption As System.Windows.Forms.Button
    Friend WithEvents btnResetSort As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SortControl1 = New SortControl.SortControl
        Me.btnFillByCode = New System.Windows.Forms.Button
        Me.btnChangeCaption = New System.Windows.Forms.Button
        Me.btnCreateSorting = New System.Windows.Forms.Button
        Me.btnResetSort = New System.Windows.Forms.Button
        Me.btnSetVisibleID = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.SortControl1})
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 280)
        Me.Panel1.TabIndex = 0
        '
        'SortControl1
        '
        Me.SortControl1.BackColor = System.Drawing.Color.LightGray
        Me.SortControl1.BackColorAscDesc = System.Drawing.SystemColors.Control
        Me.SortControl1.BackColorButtons = System.Drawing.Color.DarkGray
        Me.SortControl1.BackColorLabels = System.Drawing.SystemColors.Control
        Me.SortControl1.ErrorMsg = Nothing
        Me.SortControl1.FontAscDesc = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.SortControl1.FontButtons = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SortControl1.FontCombos = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.SortControl1.FontLabels = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.SortControl1.ForeColorAscDesc = System.Drawing.SystemColors.ControlText
        Me.SortControl1.ForeColorButtons = System.Drawing.SystemColors.ControlText
        Me.SortControl1.ForeColorCombos = System.Drawing.Color.Red
        Me.SortControl1.ForeColorLabels = System.Drawing.Color.Blue
        Me.SortControl1.Location = New System.Drawing.Point(16, 8)
        Me.SortControl1.Name = "SortControl1"
        Me.SortControl1.Size = New System.Drawing.Size(288, 256)
        Me.SortControl1.SortedCombos = False
        Me.SortControl1.SortFieldsArrayList = CType(resources.GetObject("SortControl1.SortFieldsArrayList"), System.Collections.ArrayList)
        Me.SortControl1.TabIndex = 0
        Me.SortControl1.VisibleBtnCancel = False
        Me.SortControl1.VisibleBtnOK = True
        '
        'btnFillByCode
        '
        Me.btnFillByCode.Location = New System.Drawing.Point(192, 296)
        Me.btnFillByCode.Name = "btnFillByCode"
        Me.btnFillByCode.Size = New System.Drawing.Size(144, 32)
        Me.btnFillByCode.TabIndex = 1
        Me.btnFillByCode.Text = "Αυτόματη διαμόρφωση μέσω κώδικα"
        '
        'btnChangeCaption
        '
        Me.btnChangeCaption.Location = New System.Drawing.Point(16, 296)
        Me.btnChangeCaption.Name = "btnChangeCaption"
        Me.btnChangeCaption.Size = New System.Drawing.Size(160, 32)
        Me.btnChangeCaption.TabIndex = 3
        Me.btnChangeCaption.Text = "Άλλαξε το caption ΕΠΩΝΥΜΟ σε SURNAME"
        '
        'btnCreateSorting
        '
        Me.btnCreateSorting.Location = New System.Drawing.Point(16, 336)
        Me.btnCreateSorting.Name = "btnCreateSorting"
        Me.btnCreateSorting.Size = New System.Drawing.Size(160, 32)
        Me.btnCreateSorting.TabIndex = 4
        Me.btnCreateSorting.Text = "Δημιούργησε το Sort string από εδώ"
        '
        'btnResetSort
        '
        Me.btnResetSort.Location = New System.Drawing.Point(8, 384)
        Me.btnResetSort.Name = "btnResetSort"
        Me.btnResetSort.Size = New System.Drawing.Size(328, 32)
        Me.btnResetSort.TabIndex = 5
        Me.btnResetSort.Text = "Μηδενισμός DataTableSource"
        '
        'btnSetVisibleID
        '
        Me.btnSetVisibleID.Location = New System.Drawing.Point(192, 336)
        Me.btnSetVisibleID.Name = "btnSetVisibleID"
        Me.btnSetVisibleID.Size = New System.Drawing.Size(144, 32)
        Me.btnSetVisibleID.TabIndex = 6
        Me.btnSetVisibleID.Text = "To ID πεδίο να μην εμφανίζεται"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(344, 421)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnSetVisibleID, Me.btnResetSort, Me.btnCreateSorting, Me.btnChangeCaption, Me.btnFillByCode, Me.Panel1})
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SortControl Ver 1.5 Test"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

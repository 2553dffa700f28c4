Partial Class frmDataImport
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Das Formular überschreibt den Löschvorgang von Dispose zum Bereinigen der Komponentenliste.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSetTimeColumn As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnNextLine As System.Windows.Forms.Button
    Friend WithEvents txtTimeEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeStart As System.Windows.Forms.TextBox
    Friend WithEvents tmrSelectionChanged As System.Windows.Forms.Timer
    Friend WithEvents pnlTime As System.Windows.Forms.Panel
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents txtDataEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtDataStart As System.Windows.Forms.TextBox
    Friend WithEvents btnSetDataColumn As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Kann mit dem Windows Form-Designer modifiziert werden. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDataImport))
        Me.txtInput = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblText = New System.Windows.Forms.Label
        Me.pnlTime = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTimeEnd = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTimeStart = New System.Windows.Forms.TextBox
        Me.btnSetTimeColumn = New System.Windows.Forms.Button
        Me.pnlData = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDataEnd = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDataStart = New System.Windows.Forms.TextBox
        Me.btnSetDataColumn = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnNextLine = New System.Windows.Forms.Button
        Me.tmrSelectionChanged = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlTime.SuspendLayout()
        Me.pnlData.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtInput
        '
        Me.txtInput.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInput.Location = New System.Drawing.Point(8, 72)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(512, 20)
        Me.txtInput.TabIndex = 0
        Me.txtInput.Text = ""
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(536, 120)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 57
        Me.btnCancel.Text = "Cancel"
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(8, 56)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(448, 24)
        Me.lblText.TabIndex = 59
        Me.lblText.Text = "Please specify which Characters make up the Time Column:"
        '
        'pnlTime
        '
        Me.pnlTime.Controls.Add(Me.Label3)
        Me.pnlTime.Controls.Add(Me.txtTimeEnd)
        Me.pnlTime.Controls.Add(Me.Label2)
        Me.pnlTime.Controls.Add(Me.txtTimeStart)
        Me.pnlTime.Controls.Add(Me.btnSetTimeColumn)
        Me.pnlTime.Location = New System.Drawing.Point(8, 96)
        Me.pnlTime.Name = "pnlTime"
        Me.pnlTime.Size = New System.Drawing.Size(176, 56)
        Me.pnlTime.TabIndex = 67
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(32, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "to"
        '
        'txtTimeEnd
        '
        Me.txtTimeEnd.Location = New System.Drawing.Point(48, 24)
        Me.txtTimeEnd.Name = "txtTimeEnd"
        Me.txtTimeEnd.Size = New System.Drawing.Size(24, 20)
        Me.txtTimeEnd.TabIndex = 70
        Me.txtTimeEnd.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "Time Column:"
        '
        'txtTimeStart
        '
        Me.txtTimeStart.Location = New System.Drawing.Point(8, 24)
        Me.txtTimeStart.Name = "txtTimeStart"
        Me.txtTimeStart.Size = New System.Drawing.Size(24, 20)
        Me.txtTimeStart.TabIndex = 68
        Me.txtTimeStart.Text = ""
        '
        'btnSetTimeColumn
        '
        Me.btnSetTimeColumn.Location = New System.Drawing.Point(80, 24)
        Me.btnSetTimeColumn.Name = "btnSetTimeColumn"
        Me.btnSetTimeColumn.TabIndex = 67
        Me.btnSetTimeColumn.Text = "Set"
        '
        'pnlData
        '
        Me.pnlData.Controls.Add(Me.Label4)
        Me.pnlData.Controls.Add(Me.txtDataEnd)
        Me.pnlData.Controls.Add(Me.Label5)
        Me.pnlData.Controls.Add(Me.txtDataStart)
        Me.pnlData.Controls.Add(Me.btnSetDataColumn)
        Me.pnlData.Enabled = False
        Me.pnlData.Location = New System.Drawing.Point(192, 96)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(192, 56)
        Me.pnlData.TabIndex = 68
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(32, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "to"
        '
        'txtDataEnd
        '
        Me.txtDataEnd.Location = New System.Drawing.Point(48, 24)
        Me.txtDataEnd.Name = "txtDataEnd"
        Me.txtDataEnd.Size = New System.Drawing.Size(24, 20)
        Me.txtDataEnd.TabIndex = 70
        Me.txtDataEnd.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "Data Column:"
        '
        'txtDataStart
        '
        Me.txtDataStart.Location = New System.Drawing.Point(8, 24)
        Me.txtDataStart.Name = "txtDataStart"
        Me.txtDataStart.Size = New System.Drawing.Size(24, 20)
        Me.txtDataStart.TabIndex = 68
        Me.txtDataStart.Text = ""
        '
        'btnSetDataColumn
        '
        Me.btnSetDataColumn.Location = New System.Drawing.Point(80, 24)
        Me.btnSetDataColumn.Name = "btnSetDataColumn"
        Me.btnSetDataColumn.TabIndex = 67
        Me.btnSetDataColumn.Text = "Set And OK"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(32, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(496, 40)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Below is a line from the input file. Specify the column by selecting the relevant" & _
        " characters, either by moving the cursor with the arrow keys while pressing the " & _
        "shift button, or by selecting text with the mouse."
        '
        'btnNextLine
        '
        Me.btnNextLine.Location = New System.Drawing.Point(536, 72)
        Me.btnNextLine.Name = "btnNextLine"
        Me.btnNextLine.TabIndex = 70
        Me.btnNextLine.Text = "Next Line"
        '
        'tmrSelectionChanged
        '
        Me.tmrSelectionChanged.Enabled = True
        Me.tmrSelectionChanged.Interval = 300
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.TabIndex = 71
        Me.PictureBox1.TabStop = False
        '
        'frmDataImport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(618, 158)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.btnNextLine)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.pnlTime)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Name = "frmDataImport"
        Me.Text = "Data Import"
        Me.pnlTime.ResumeLayout(False)
        Me.pnlData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

' A dialog that opens the file at FilePath, shows it one line at a time and lets the user mark by
' text selection which character positions hold the time column and then the data column. A timer
' copies the current selection into whichever pair of boxes mtxtStart and mtxtEnd point to; the
' time step redirects them to the data boxes. Closing with OK means the caller reads either
' IsTwoNumericColumns or the four position properties.
Partial Public Class frmDataImport

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Initialisierungen nach dem Aufruf InitializeComponent() hinzufügen

    End Sub

#Region " Fields "

    Private mPath As String
    ''' <summary>
    ''' Set only when a shown line passes Util.TwoNumericColumns; the dialog then closes at once.
    ''' </summary>
    Private mIsTwoNumericColumns As Boolean
    Private mInputFile As System.IO.StreamReader
    ''' <summary>
    ''' These point at the time boxes first and at the data boxes after the time step, so the timer
    ''' fills whichever pair is current.
    ''' </summary>
    Private WithEvents mtxtStart As TextBox
    Private WithEvents mtxtEnd As TextBox

#End Region

#Region " Properties "
    ''' <summary>
    ''' The box text is converted to Integer implicitly, so it must hold a whole number when read.
    ''' </summary>
    Public ReadOnly Property TimePosStart() As Integer
        Get
            Return txtTimeStart.Text
        End Get
    End Property

    Public ReadOnly Property TimePosEnd() As Integer
        Get
            Return txtTimeEnd.Text
        End Get
    End Property

    Public ReadOnly Property DataPosStart() As Integer
        Get
            Return txtDataStart.Text
        End Get
    End Property

    Public ReadOnly Property DataPosEnd() As Integer
        Get
            Return txtDataEnd.Text
        End Get
    End Property

    Public ReadOnly Property IsTwoNumericColumns() As Boolean
        Get
            Return mIsTwoNumericColumns
        End Get
    End Property

    Public Property FilePath() As String
        Get
            Return mPath
        End Get
        Set(ByVal Value As String)
            mPath = Value
        End Set
    End Property
#End Region

#Region " Event Handlers "
    Private Sub frmDataImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'open the file and display the first line
            mInputFile = New System.IO.StreamReader(mPath)
            txtInput.Text = mInputFile.ReadLine()
            txtInput.SelectionLength = 0

            mtxtStart = Me.txtTimeStart
            mtxtEnd = Me.txtTimeEnd
            lblText.Text = "Please specify which characters make up the TIME column:"

        Catch ex As Exception
            Util.ShowError(ex)
        End Try
    End Sub

    Private Sub btnNextLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextLine.Click
        Try
            If mInputFile Is Nothing = False Then
                Dim content As String = mInputFile.ReadLine()
                ' At end of file the reader is reopened, so the next click shows the first line
                ' again while the box keeps the last one.
                If content Is Nothing = True Then
                    mInputFile.Close()
                    mInputFile = New System.IO.StreamReader(mPath)
                Else
                    txtInput.Text = content
                End If

                ' When this succeeds, the dialog closes with OK without any column positions being
                ' set.
                If Util.TwoNumericColumns(content) = True Then
                    mIsTwoNumericColumns = True
                    '..the program can take over the import by itself
                    CloseOK()
                End If
            End If
        Catch ex As Exception
            Util.ShowError(ex)
        End Try
    End Sub

    Private Sub tmrSelectionChanged_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSelectionChanged.Tick
        Try
            If txtInput Is Nothing = False Then
                ' An empty selection blanks the current boxes, which the set buttons then refuse.
                If Me.txtInput.SelectionLength > 0 Then

                    mtxtStart.Text = txtInput.SelectionStart
                    ' The end is the last selected character: selecting 3 characters from index 5
                    ' gives start 5 and end 7.
                    mtxtEnd.Text = txtInput.SelectionStart + txtInput.SelectionLength - 1
                Else
                    mtxtStart.Text = ""
                    mtxtEnd.Text = ""
                End If
            End If
        Catch ex As Exception
            'catch every exception silently, we do not care if anything
            'goes wrong in this method, it is only used to display the
            'currently selected Character Range

            'possible reasons for exceptions:
            '-form is closing already
            '-txtInput is Nothing (or has already been disposed)
        End Try
    End Sub

    Private Sub btnSetTimeColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetTimeColumn.Click
        If txtTimeStart.Text = "" Or txtTimeEnd.Text = "" Then
            MessageBox.Show("Please specify both start Character and end Character of the Time Column.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' The time boxes keep their values from here on, because the timer no longer writes to
        ' them.
        pnlData.Enabled = True
        pnlTime.Enabled = False

        ' Clearing the selection before redirecting the pointers makes the next tick blank the
        ' data boxes, not carry the time range over.
        txtInput.SelectionStart = 0
        txtInput.SelectionLength = 0
        mtxtStart = Me.txtDataStart
        mtxtEnd = Me.txtDataEnd

        lblText.Text = "Please specify which characters make up the DATA column:"
    End Sub

    Private Sub btnSetDataColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDataColumn.Click
        ' Both data boxes must be filled; the time boxes were already checked in the previous
        ' step.
        If txtDataStart.Text = "" Or txtDataEnd.Text = "" Then
            MessageBox.Show("Please specify both start Character and end Character of the Data Column.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        CloseOK()
    End Sub

    Private Sub CloseOK()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

    Private Sub frmDataImport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.btnSetTimeColumn.Enabled Then
                ' Enter acts on the current step, judged by whether the time button still reports
                ' itself enabled. The handlers ignore their arguments, so passing Nothing is
                ' harmless.
                btnSetTimeColumn_Click(Nothing, Nothing)
            Else
                btnSetDataColumn_Click(Nothing, Nothing)
            End If
        ElseIf e.KeyCode = Keys.Escape Then 'escape
            ' Escape leaves with Cancel, so the caller can tell an abandoned import from either OK
            ' path.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub frmDataImport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Every way out of the dialog passes here, so the file is let go however it closes.
        If Not mInputFile Is Nothing Then mInputFile.Close()
    End Sub
End Class

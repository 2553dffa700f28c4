Option Strict On

Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports System.Math

''' <summary>
''' Main window of the application: an MDI parent whose menu commands create, load, save and run
''' analyses, each shown in its own frmAnalysis2 child, and whose enabled commands track whether
''' such an analysis exists and has results.
''' </summary>
Public Class frmMain

    <STAThread()> Public Shared Sub Main()
        ' Passes the Visual Basic default instance of frmMain, so that instance is the main form
        ' for the message loop.
        System.Windows.Forms.Application.Run(frmMain)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Interface Events "

#Region " Form Events "

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdExit.Click
        End
    End Sub

    ''' <summary>
    ''' The splash is modal, so the separator setup below runs only after it closes.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objForm As New frmSplash          ' Define Splash screen form 
        objForm.Owner = Me                            ' Splash is the child of frmMain 
        objForm.ShowDialog()                          ' Show splash screen 
        ' DecSep stores the current culture's decimal separator and WrongDecSep the other of comma
        ' and period. For example, a culture using "," gets ".", and one using "." or any other
        ' separator gets ",".
        DecSep = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        If DecSep = "," Then
            WrongDecSep = "."
        Else
            WrongDecSep = ","
        End If
    End Sub

#End Region

#Region " Menu Events "

    ''' <summary>
    ''' Disables every command linked under the inspection menu plus save, run and both result
    ''' views, but leaves the menus' own enabled state unchanged.
    ''' </summary>
    Public Sub ResetMenues()
        Dim lCmdLink As C1CommandLink
        For Each lCmdLink In CType(menuInspection.CommandLinks, ArrayList)
            lCmdLink.Command.Enabled = False
        Next
        Me.cmdSaveAnalysis.Enabled = False
        Me.cmdAnalysisRun.Enabled = False
        Me.cmdViewReults.Enabled = False
        Me.cmdViewMaxFreq.Enabled = False
    End Sub

    ''' <summary>
    ''' Turns the analysis and inspection menus and their commands on or off together. The two
    ''' result-view commands are left alone because they depend on results existing, not just on an
    ''' analysis.
    ''' </summary>
    Private Sub EnableForAnalysis(ByVal pOn As Boolean)
        menuAnalysis.Enabled = pOn
        menuInspection.Enabled = pOn
        Dim lCmdLink As C1CommandLink
        For Each lCmdLink In CType(menuInspection.CommandLinks, ArrayList)
            lCmdLink.Command.Enabled = pOn
        Next
        Me.cmdSaveAnalysis.Enabled = pOn
        Me.cmdAnalysisRun.Enabled = pOn
    End Sub

    Private Sub cmdNewAnalysis_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdNewAnalysis.Click
        ' success starts False, so every path that reads no file (a cancelled import dialog, for
        ' example) leaves the analysis window unopened.
        Try : Dim success As Boolean

            Dim lAnalysis As New AnalysisContainer()
            lAnalysis.Name = InputBox("Please Enter the Name of the Analysis Object", "WinRENTETEC")

            OFD.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
            OFD.DefaultExt = "txt"
            OFD.Title = "Select Data File"
            If OFD.ShowDialog = DialogResult.OK Then
                lAnalysis.Observations = New Observations

                Dim lReader As New StreamReader(OFD.FileName)
                ' Only the first line is read here, to sniff the format. The actual parsing
                ' reopens the file by name through ReadFromFile.
                Dim lHead As String = Trim(lReader.ReadLine())

                ' Format detection order: a first line of two numeric columns uses the default
                ' reader. Otherwise AAVSOFormat inspects the reader, which is already past that
                ' first line, and a match uses fixed column positions. Any other file falls back
                ' to the user marking positions in frmDataImport.
                If TwoNumericColumns(lHead) Then
                    Cursor.Current = Cursors.WaitCursor
                    success = lAnalysis.Observations.ReadFromFile(OFD.FileName)
                ElseIf AAVSOFormat(lReader) Then
                    success = lAnalysis.Observations.ReadFromFile(OFD.FileName, 27, 39, 40, 46, True)
                Else
                    Dim frmDataImport As New frmDataImport
                    frmDataImport.FilePath = OFD.FileName
                    If frmDataImport.ShowDialog() = DialogResult.OK Then
                        Cursor.Current = Cursors.WaitCursor
                        If frmDataImport.IsTwoNumericColumns Then
                            success = lAnalysis.Observations.ReadFromFile(OFD.FileName)
                        Else
                            success = lAnalysis.Observations.ReadFromFile(OFD.FileName, frmDataImport.TimePosStart, frmDataImport.TimePosEnd, frmDataImport.DataPosStart, frmDataImport.DataPosEnd, False)
                        End If
                        ' Closing the import dialog without OK skips this block, so success stays
                        ' False.
                        frmDataImport = Nothing
                    End If
                End If
                lReader.Close()


                ' A child window opens and the analysis commands are enabled only when parsing
                ' reported success.
                If success Then
                    Dim frm As New frmAnalysis2
                    frm.MdiParent = Me
                    frm.Text = "Analysis of " + lAnalysis.Name + " (" + OFD.FileName + ")"
                    frm.Analysis = lAnalysis
                    frm.Show()
                    EnableForAnalysis(True)
                End If

            End If
        Catch ex As Exception
            ShowError(ex)
        Finally
            ' Runs on both success and error, so the wait cursor set above never stays on.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Public Sub OpenDataWindow()
        Dim frmData As New frmInputData
        frmData.MdiParent = Me
        frmData.Show()
    End Sub

#End Region

#Region " Toolbar Events "

#End Region

#Region " Menu Events "

    Private Sub cmdAnalysisRun_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdAnalysisRun.Click
        StartNewRENTETECRun()
    End Sub

    ''' <summary>
    ''' Opens the parameter dialog for the active analysis window, and if it is confirmed, shows the
    ''' results, enables both result views and then shows a modal progress window. Does nothing when
    ''' the active child is not an analysis window.
    ''' </summary>
    Public Sub StartNewRENTETECRun()
        Dim lNewObj As Boolean = True
        Try
            If TypeOf Me.ActiveMdiChild Is frmAnalysis2 Then
                Dim lChild As frmAnalysis2 = DirectCast(Me.ActiveMdiChild, frmAnalysis2)
                ' A new parameter dialog is built only when none exists yet or the active window
                ' differs from the one last used. Running again on the same window reuses the
                ' existing dialog with its earlier settings. Because Or evaluates both sides, the
                ' Is test runs even when Parameters is Nothing.
                If (Parameters Is Nothing) Or (lChild Is mLastAnalysis) = False Then
                    Parameters = New frmParameters
                    Parameters.Owner = Me
                    lNewObj = False
                End If
                mLastAnalysis = lChild
                Parameters.Analysis = lChild.Analysis

                If (Parameters.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    lChild.ShowResults()
                    Me.cmdViewReults.Enabled = True
                    Me.cmdViewMaxFreq.Enabled = True
                    Dim lProgress As New frmProgress
                    lProgress.ShowDialog(Me)
                End If
            End If
        Catch lEx As Exception
            ShowError(lEx)
        End Try
    End Sub

    ''' <summary>
    ''' The analysis window the shared parameter dialog was last prepared for; compared by reference
    ''' in StartNewRENTETECRun.
    ''' </summary>
    Private mLastAnalysis As frmAnalysis2

    Private Sub cmdOpenAnalysis_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdOpenAnalysis.Click
        Try
            OFD.Filter = "Analysis Files (*.rentetec)|*.rentetec|All Files (*.*)|*.*"
            OFD.DefaultExt = "rentetec"
            OFD.Title = "Open Exsisting Analysis"
            If OFD.ShowDialog = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                ' The whole file is read into memory first, so the file itself is not held open
                ' during deserialization.
                Dim lStream As System.IO.Stream = New System.IO.MemoryStream(File.ReadAllBytes(OFD.FileName))
                Dim lBin As System.Runtime.Serialization.IFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                ' Type resolution during deserialization goes through AnalysisFileBinder; a result
                ' that is not an AnalysisContainer fails the DirectCast and is reported by
                ' ShowError.
                lBin.Binder = New AnalysisFileBinder()
                Dim lAnalysis As AnalysisContainer = DirectCast(lBin.Deserialize(lStream), AnalysisContainer)
                lStream.Close()

                Dim lFrm As New frmAnalysis2

                lFrm.MdiParent = Me
                lFrm.Text = "Analysis  (" + OFD.FileName + ")"
                lFrm.Analysis = lAnalysis
                lFrm.Show()
                EnableForAnalysis(True)

                ' A loaded analysis that already holds results can be viewed at once without a new
                ' run.
                If lAnalysis.ResultHistory.Count > 0 Then
                    cmdViewReults.Enabled = True
                    cmdViewMaxFreq.Enabled = True
                Else
                    cmdViewReults.Enabled = False
                    cmdViewMaxFreq.Enabled = False
                End If

            End If
        Catch lEx As Exception
            ShowError(lEx)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub cmdSaveAnalysis_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSaveAnalysis.Click
        Try
            If TypeOf Me.ActiveMdiChild Is frmAnalysis2 Then
                Dim lChild As frmAnalysis2 = DirectCast(Me.ActiveMdiChild, frmAnalysis2)
                SFD.Title = "Save Analysis"
                SFD.DefaultExt = "rentetec"
                ' Suggests a file name built from the analysis name plus the extension that
                ' cmdOpenAnalysis filters for.
                SFD.FileName = lChild.Analysis.Name + ".rentetec"
                If SFD.ShowDialog() = DialogResult.OK Then
                    ' Serializing into memory before writing means a serialization error throws
                    ' before the target file is touched.
                    Dim lStream As New System.IO.MemoryStream
                    Dim lBin As System.Runtime.Serialization.IFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                    lBin.Serialize(lStream, lChild.Analysis)
                    File.WriteAllBytes(SFD.FileName, lStream.ToArray())
                End If
            End If
        Catch lEx As Exception
            ShowError(lEx)
        End Try
    End Sub

    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdReset.Click
        If TypeOf Me.ActiveMdiChild Is frmAnalysis2 Then
            Dim lChild As frmAnalysis2 = DirectCast(Me.ActiveMdiChild, frmAnalysis2)
            ' Redraws the active analysis window's light curve. Other child window types are
            ' ignored.
            lChild.ShowLightcurve()
        End If
    End Sub

    Private Sub cmdDocumentation_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdDocumentation.Click
        MessageBox.Show("Opens some kind of help document (text file, HTML ...)")
    End Sub

    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdAbout.Click
        ' Same splash form as at startup, here without an owner.
        Dim objForm As New frmSplash
        objForm.ShowDialog()
    End Sub

    Private Sub cmdOpenDataFile_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdOpenDataFile.Click
        If TypeOf Me.ActiveMdiChild Is frmAnalysis2 Then
            Dim lChild As frmAnalysis2 = DirectCast(Me.ActiveMdiChild, frmAnalysis2)
            ' Unlike OpenDataWindow, this input window is bound to the active analysis.
            Dim lFrm As New frmInputData
            lFrm.Analysis = lChild.Analysis
            lFrm.MdiParent = Me
            lFrm.Show()
        End If
    End Sub

    Private Sub cmdViewReults_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdViewReults.Click
        Try
            If TypeOf Me.ActiveMdiChild Is frmAnalysis2 Then
                ' Both result commands open the same form, differing only in ResultType. No
                ' MdiParent is set, so it opens as a separate top-level window.
                Dim lFrm As New frmViewResults
                lFrm.Analysis = DirectCast(Me.ActiveMdiChild, frmAnalysis2).Analysis
                lFrm.ResultType = frmViewResults.enuResultType.All
                lFrm.Show()
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    Private Sub cmdViewMaxFreq_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdViewMaxFreq.Click
        Try
            If TypeOf Me.ActiveMdiChild Is frmAnalysis2 Then
                Dim lFrm As New frmViewResults
                lFrm.Analysis = DirectCast(Me.ActiveMdiChild, frmAnalysis2).Analysis
                lFrm.ResultType = frmViewResults.enuResultType.MainFreq
                lFrm.Show()
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    Private Sub cmdShowLines_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdShowLines.Click
        Try
            If TypeOf Me.ActiveMdiChild Is frmAnalysis2 Then
                ' The command's checked state is copied to the active analysis window, so
                ' switching windows does not resync it.
                CType(Me.ActiveMdiChild, frmAnalysis2).ShowLines = cmdShowLines.Checked
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub cmdClipboard_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdClipboard.Click
        Try
            If TypeOf Me.ActiveMdiChild Is frmAnalysis2 Then
                Dim lFrm As frmAnalysis2 = DirectCast(Me.ActiveMdiChild, frmAnalysis2)
                lFrm.CopyToClipboard()
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

#End Region


#End Region

End Class

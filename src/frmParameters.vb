''' <summary>
''' Suggests RENTETEC parameters from the observation times on first load; OK bin-averages, runs the
''' analysis and stores a new Results in Analysis.CurrentResults.
''' </summary>
Public Class frmParameters

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private mAnalysis As AnalysisContainer
    Private mJDStart As Double
    Private mJDEnd As Double
    ''' <summary>
    ''' Set only after a load that did not throw, so suggestions are computed once and user edits
    ''' survive hiding and reshowing.
    ''' </summary>
    Private mbIsLoaded As Boolean


#Region "Public Properties"

    Public Property Analysis() As AnalysisContainer
        Get
            Return mAnalysis
        End Get
        Set(ByVal Value As AnalysisContainer)
            mAnalysis = Value
            ' Value must not be Nothing; a bin width of zero or less leaves the box as it is.
            If mAnalysis.Observations.BinWidth > 0.0# Then txtBinWidth.Text = mAnalysis.Observations.BinWidth
        End Set
    End Property

#End Region


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Hide()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            ' Create a new Results so we have defaults
            ' Set its parameters using the provided values
            Dim r As Results = New Results
            With r
                .LowTime = Util.ToDbl(txtLowTime.Text)
                .HighTime = Util.ToDbl(txtHighTime.Text)
                .TimeStep = Util.ToDbl(txtTimeStep.Text)
                .LowFreq = Util.ToDbl(txtLowFreq.Text)
                .HighFreq = Util.ToDbl(txtHighFreq.Text)
                .FreqStep = Util.ToDbl(txtFreqStep.Text)
                .Constant = Util.ToDbl(txtConst.Text)
                .BinWidth = Util.ToDbl(txtBinWidth.Text)

                ' Compute the bin average
                mAnalysis.Observations.CreateAverage(.BinWidth)

                Dim ct As Long = mAnalysis.Observations.Times.GetLength(0)
                ' Adds half a step so a grid frequency equal to the entered high frequency stays
                ' inside the limit; 0.37 with step 0.002 becomes 0.371, which is also stored.
                .HighFreq += Util.ToDbl(txtFreqStep.Text) / 2

                ' Hand the timeseries off to the DLL
                TSLib.setRENTETECTimes(mAnalysis.Observations.Times(0))
                TSLib.setRENTETECValues(mAnalysis.Observations.Data(0))

                'Set up the RENTETEC calculation with the Time series values and the 
                'RENTETEC parameter values entered by the user, most with suggested default values.

                TSLib.setRENTETECParameters(.LowTime, .HighTime, .TimeStep, .LowFreq, .HighFreq, .FreqStep, .Constant, ct)
                TSLib.RENTETECRun()

                'Run the main procedure.  Skewing of the frequency domain is unnecessary.
                'The RENTETEC calculation now occurs.

                'At this point the analysis is completed.  Now the arrays are set up
                'to retrieve the results, and to be used as containers to copy the results.

                Dim nTimes As Long
                Dim nFreqs As Long
                Dim nTauvals As Long

                'Receive array sizes of the RENTETEC results.

                TSLib.getRENTETECResultDimensions(nTimes, nFreqs, nTauvals)

                ' Grid arrays hold one value per time-frequency point, the Max arrays one per
                ' time; a zero size gives an empty array and indexing (0) throws.
                Dim WTimes(nTauvals - 1) As Double
                Dim Freqs(nTauvals - 1) As Double
                Dim RENTETEC(nTauvals - 1) As Double
                Dim wMaxTimes(nTimes - 1) As Double
                Dim wMaxRENTETEC(nTimes - 1) As Double
                Dim wMaxFrequencies(nTimes - 1) As Double
                Dim wMaxPeriods(nTimes - 1) As Double
                Dim WAmp(nTimes - 1) As Double

                'Receive results from the RENTETEC computation sub-programs.
                TSLib.getRENTETECResultTimes(WTimes(0))
                TSLib.getRENTETECResultFreqs(Freqs(0))
                TSLib.getRENTETECValues(RENTETEC(0))
                TSLib.getMaxTimesResult(wMaxTimes(0))
                TSLib.getMaxRENTETECResult(wMaxRENTETEC(0))
                TSLib.getMaxAmplitudeResult(WAmp(0))
                TSLib.getMaxPeriodResult(wMaxPeriods(0))
                TSLib.getMaxFrequencyResult(wMaxFrequencies(0))

                'cleans up or erases all arrays used in the DLL, so that they may be returned
                TSLib.cleanUpRENTETEC()

                ' Stored as intervals: 51 times give 50 time steps.
                .FreqSteps = nFreqs - 1
                .TimeSteps = nTimes - 1
                .RunDateTime = Now
                .Times = WTimes
                .Freqs = Freqs
                .RENTETEC = RENTETEC
                .MaxTimes = wMaxTimes
                .MaxRENTETEC = wMaxRENTETEC
                .MaxPeriod = wMaxPeriods
                .MaxFreq = wMaxFrequencies
                .MaxAmp = WAmp
            End With

            ' Set the parameters to the one we just created
            Me.Analysis.CurrentResults = r

            ' Close ourself
            DialogResult = DialogResult.OK
            ' Reached only when every step succeeded; on an error the dialog stays open and
            ' CurrentResults is unchanged.
            Hide()
        Catch er As Exception
            Util.ShowError(er)
        End Try
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmParameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            If Not Me.mbIsLoaded Then
                'The parameters of the RENTETEC analysis are set based on
                'characteristics of the input data.

                'The number of timepoints in the dataset is obtained, and the Julian timepoints
                'of the beginning and the end of the dataset are calculated.

                Dim MaxLimits As Long = mAnalysis.Observations.Times.GetLength(0)
                Dim JDlower As Double
                Dim JDupper As Double

                JDlower = mAnalysis.Observations.Times(0)
                ' First and last times are taken as the range, so Times must be ascending; an
                ' empty series throws and is reported below.
                JDupper = mAnalysis.Observations.Times(CInt(MaxLimits - 1))

                'The number of timepoints within a particular range are counted.
                Dim TotPointCt As Integer
                Dim i As Integer

                For i = 0 To CInt(MaxLimits - 1)
                    If mAnalysis.Observations.Times(i) >= JDlower And mAnalysis.Observations.Times(i) <= JDupper Then
                        TotPointCt = TotPointCt + 1
                    End If
                Next i

                'The time span is calculated and used to estimate an appropriate upper
                'frequency.

                Dim TotTime As Double
                Dim HighFreq As Double
                TotTime = JDupper - JDlower
                ' 200 points over 100 days give 0.5 per day. A zero span makes SpecRound throw.
                HighFreq = (TotPointCt / 4.0#) / TotTime 'Nyquist frequency

                'To avoid edge effects near the Nyquist frequency, the value is divided
                'by 100. Then the computer procesure SpecRound is used to refine the
                'result to one of three possible values.

                Dim Low100th As Double
                Low100th = HighFreq / 100.0#
                SpecRound(Low100th)
                Dim lowfreq As Double

                ' Low frequency and step share one value; 0.37 gives 0.002, and HighFreq becomes
                ' 0.002 × 185 = 0.37.
                lowfreq = Low100th
                HighFreq = lowfreq * Int(HighFreq / lowfreq + 0.5)

                'The timestep is calculated.  By dividing the total time by 50,
                'approximately 50 timesteps make up the RENTETEC time increment.
                'Actually, because the wavelets used in each calculation are a Gaussian
                'distribution, any nearby points will contribute to the results.

                Dim TimeStep As Double

                ' 730 days give 14.6, rounded down to 10.
                TimeStep = TotTime / 50.0#
                SpecRound(TimeStep)

                'The Julian start and end times are slightly corrected
                JDlower = TimeStep * Int(JDlower / TimeStep + 0.5)
                ' Ends snap to the nearest step multiple and can move inward by up to half a step,
                ' leaving edge points outside the range.
                JDupper = TimeStep * Int(JDupper / TimeStep + 0.5)

                'The Low and High time parameters are displayed into the appropriate boxes.
                txtLowTime.Text = CStr(JDlower)
                txtHighTime.Text = CStr(JDupper)

                'The Timestep for RENTETEC is displayed.
                txtTimeStep.Text = CStr(TimeStep)

                'The starting RENTETEC frequency deemed appropriate is displayed.
                txtLowFreq.Text = CStr(lowfreq)

                'The calculated upper frequency parameter will give a frequency which
                'is an integral multiple of the starting frequency. This calculated value is
                'likely to not be exactly the same as the value calculated earlier. The 
                'value "HighFreq" (the calculated upper frequency limit) is an additional 
                'safety frequency bin which will ensure that none of the significant frequency bins
                'are truncated. The output of RENTETEC will end arbitrarily,
                'typically at frequencies somewhat greater than the upper limit given to RENTETEC.
                'To minimize the number of frequency output columns, only increase
                'the frequency limit up to the next integral lowfreq multiple of lowfreq. For 
                'this to work, the starting frequency, lowfreq, is always an even integral
                'multiple of lowfreq. In most cases, this will give a dataset which ends
                'just above the peaks on the generated graphs.

                txtHighFreq.Text = CStr(HighFreq)
                txtFreqStep.Text = CStr(lowfreq)
                txtConst.Text = CStr(0.0125)
            End If

            ' Default button for OK
            btnOK.Focus()
            ' Skipped when an exception occurs, so the next Load recomputes the suggestions.
            Me.mbIsLoaded = True
        Catch er As Exception
            Util.ShowError(er)
        End Try
    End Sub

    ' SpecRound rounds one number at a time to 1, 2 or 5 times a power of ten.
    Private Sub SpecRound(ByRef number As Double)
        Dim N As Short
        ' 0.434294482 is log10(e), so N is the decimal exponent; a zero or negative number makes
        ' the conversion throw.
        N = CShort(Int(0.434294482 * Math.Log(number)))
        number = number / (10 ^ N)

        If (number > 10) Or (number < 1) Then
            MsgBox("Improper argument rounding")
        End If

        ' Always rounds down: 4.9 gives 2 and 9.9 gives 5.
        If number >= 5 Then  'The rounding process begins here.
            number = 5
        ElseIf number >= 2 Then
            number = 2
        Else
            number = 1
        End If
        number = number * (10 ^ N)
    End Sub

    Private Sub frmParameters_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' KeyPreview lets the form see Enter and Escape before the focused text box.
            btnOK_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Escape Then
            btnCancel_Click(Nothing, Nothing)
        End If
    End Sub
End Class

Imports System.IO
Imports System.Math

''' <summary>
''' Observations of the time series
''' </summary>
<Serializable()> _
Public Class Observations

#Region " Member variables "

    ''' <summary>
    ''' Raw values in file order, one entry per accepted line. Time and data are always added
    ''' together, so both lists keep the same length and index i in one pairs with index i in the
    ''' other.
    ''' </summary>
    Dim mTimeArray As New ArrayList
    Dim mDataArray As New ArrayList
    ''' <summary>
    ''' Series returned by Times and Data. It is either a plain copy of the raw lists or the
    ''' non-empty bin averages from CreateAverage.
    ''' </summary>
    Dim mAvgTime() As Double
    Dim mAvgData() As Double
    Dim mMean As Single
    Dim mStd As Single
    Dim mDataFilePath As String

    ' Bin width used when creating the average curve
    Dim mBinWidth As Double

#End Region

#Region " Properties "

    Public ReadOnly Property BinWidth() As Double
        Get
            Return mBinWidth
        End Get
    End Property

    Public ReadOnly Property Times() As Double()
        Get
            Return mAvgTime
        End Get
    End Property

    Public ReadOnly Property Data() As Double()
        Get
            Return mAvgData
        End Get
    End Property

    Public ReadOnly Property DataFilePath() As String
        Get
            Return mDataFilePath
        End Get
    End Property

    ''' <summary>
    ''' Needs at least one loaded observation. It is the first value read, so it is the earliest
    ''' time only when the file is sorted by time.
    ''' </summary>
    Public ReadOnly Property FromJD() As Double
        Get
            Return CDbl(mTimeArray(0))
        End Get
    End Property

    Public ReadOnly Property ToJD() As Double
        Get
            Return CDbl(mTimeArray(mTimeArray.Count - 1))
        End Get
    End Property

    Public ReadOnly Property NbrOfDataPoints() As Integer
        Get
            Return mAvgTime.GetLength(0)
        End Get
    End Property

    Public ReadOnly Property Mean() As Single
        Get
            Return mMean
        End Get
    End Property

    Public ReadOnly Property Std() As Single
        Get
            Return mStd
        End Get
    End Property

#End Region

#Region " Public methods "

    ''' <summary>
    ''' Uses the raw time span but the current series count. For example, a 100-day span with 50
    ''' points gives 2.0; binning lowers the count, so the value grows.
    ''' </summary>
    Public ReadOnly Property AvgTimeBetweenObs() As Double
        Get
            Return (ToJD - FromJD) / NbrOfDataPoints
        End Get
    End Property

    ''' <summary>
    ''' Statistics over current series points with fromJD &lt;= time &lt;= toJD, both ends
    ''' inclusive. All outputs are zeroed first, so an interval with no points returns zeros.
    ''' </summary>
    Public Sub SelectionStat(ByVal fromJD As Double, ByVal toJD As Double, ByRef n As Integer, ByRef avg As Double, ByRef std As Double, ByRef timeBetweenObs As Double)

        Try
            n = 0
            avg = 0
            std = 0
            timeBetweenObs = 0

            ' Are there any data in this interval
            Dim i As Integer
            For i = 0 To NbrOfDataPoints - 1
                If mAvgTime(i) >= fromJD And mAvgTime(i) <= toJD Then
                    n += 1
                    avg += mAvgData(i)
                End If
            Next i

            ' Do we have any values in the interval
            If n > 0 Then
                avg /= n

                For i = 0 To NbrOfDataPoints - 1
                    If mAvgTime(i) >= fromJD And mAvgTime(i) <= toJD Then
                        std += (mAvgData(i) - avg) * (mAvgData(i) - avg)
                    End If
                Next i
                ' Sample standard deviation, dividing by n - 1.
                std /= n - 1
                std = Math.Sqrt(std)

                ' This is the interval length divided by the count, not the mean gap between
                ' points. For example, 10 days with 5 points gives 2.0.
                timeBetweenObs = (toJD - fromJD) / n
            End If
        Catch ex As Exception
            Util.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds Times and Data from the raw lists, so calling it again with another width starts
    ''' from the raw values, not from earlier bins. A width of zero means no binning.
    ''' </summary>
    Public Sub CreateAverage(ByVal binWidth As Double)

        Dim index As Integer
        Dim sumValues() As Double
        Dim sumNbr() As Double
        Dim high As Double
        Dim lastindex As Integer
        Dim nbrOfBins As Integer
        Dim fromJD As Double
        Dim i As Integer
        Dim binCenter() As Double
        Dim counter As Integer

        Try
            mBinWidth = binWidth

            ' If the bin width is zero then just copy the values to the average arrays.
            If binWidth = 0 Then
                ReDim mAvgTime(mTimeArray.Count - 1)
                ReDim mAvgData(mTimeArray.Count - 1)
                For i = 0 To mTimeArray.Count - 1
                    mAvgTime(i) = CDbl(mTimeArray(i))
                    mAvgData(i) = CDbl(mDataArray(i))
                Next i
            Else
                lastindex = mTimeArray.Count - 1
                fromJD = CDbl(mTimeArray(0))
                high = CDbl(mTimeArray(lastindex))
                ' The bins cover the whole span. For example, span 10.3 and width 2 gives
                ' Ceiling(5.15) = 6 bins.
                nbrOfBins = CInt(Ceiling((high - fromJD) / binWidth))

                ReDim binCenter(nbrOfBins - 1)
                ReDim sumValues(nbrOfBins - 1)
                ReDim sumNbr(nbrOfBins)

                ' Create time axis
                For i = 0 To nbrOfBins - 1
                    ' Bin i spans [fromJD + i*w, fromJD + (i+1)*w). For example, fromJD 2450000.0
                    ' and width 0.5 puts the centre of bin 0 at 2450000.25.
                    binCenter(i) = fromJD + i * binWidth + binWidth / 2
                Next i

                ' Determine the values for each bin
                For i = 0 To lastindex
                    index = CInt(Math.Floor((mTimeArray(i) - fromJD) / binWidth))
                    ' A point on the end of the span goes into the last bin.
                    If index >= nbrOfBins Then index = nbrOfBins - 1
                    sumValues(index) += mDataArray(i)
                    sumNbr(index) += 1.0#
                Next i

                lastindex = 0
                For i = 0 To nbrOfBins - 1
                    ' Empty bins are dropped. lastindex is reused here to count the non-empty
                    ' bins.
                    If sumNbr(i) > 0 Then
                        sumValues(i) = sumValues(i) / sumNbr(i)
                        lastindex += 1
                    Else
                        sumValues(i) = 0
                    End If
                Next i

                ' Copy values to a smaller array
                ReDim mAvgData(lastindex - 1)
                ReDim mAvgTime(lastindex - 1)
                counter = 0
                For i = 0 To nbrOfBins - 1
                    If sumNbr(i) > 0 Then
                        mAvgTime(counter) = binCenter(i)
                        mAvgData(counter) = sumValues(i)
                        counter += 1
                    End If
                Next i
            End If

            ' CalcStat reads the raw data, so Mean and Std do not change with the bin width.
            CalcStat()

        Catch ex As Exception
            Util.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Free-format reader. It appends to the existing lists, so a second call on the same object
    ''' adds to the earlier data. Blank lines are skipped but still counted, so reported line
    ''' numbers match the file. Returns False if an exception occurs.
    ''' </summary>
    Public Function ReadFromFile(ByVal filePath As String) As Boolean

        Dim wrongFormatLines As String
        Dim stream As StreamReader
        Dim line As String
        Dim lineCounter As Long = 1
        Dim t, d As Double

        Try
            stream = New StreamReader(filePath)

            mDataFilePath = filePath

            line = stream.ReadLine()
            Do While Not line Is Nothing
                ' Remove start and end spaces
                line = Trim(line)
                If line.Length > 0 Then
                    If ReadColumns(line, t, d) Then
                        ' We are using a function ToDbl() to parse double from strings.
                        mTimeArray.Add(Util.ToDbl(CStr(t)))
                        mDataArray.Add(Util.ToDbl(CStr(d)))
                    Else
                        ' The file was not of the expected format.
                        ' We will ignore lines that can not be read
                        ' but we will tell we user about it.
                        wrongFormatLines &= "" & vbTab & "line" & " " & lineCounter & vbNewLine
                    End If
                End If

                lineCounter += 1
                line = stream.ReadLine()
            Loop
            stream.Close()

            CalcStat()
            ' Resets Times and Data to the unbinned raw values.
            CopyToArrays()

            ' Tell user if we found any lines not according to specifications
            If Not wrongFormatLines Is Nothing Then
                wrongFormatLines = "Warning: The following lines in the file where not of the expected format and has been ignored:" & vbNewLine & vbNewLine & wrongFormatLines
                MessageBox.Show(wrongFormatLines, "WinRENTETEC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ReadFromFile = True

        Catch ex As Exception
            Util.ShowError(ex)
        End Try

    End Function

    ''' <summary>
    ''' File dependent. 
    ''' </summary>
    ''' <param name="timePosStart">Position of first character in time</param>
    ''' <param name="timePosEnd">Position of last character in time</param>
    ''' <param name="dataPosStart">Position of first character in the data</param>
    ''' <param name="dataPosEnd">Position of last character in the data</param>
    Public Function ReadFromFile(ByVal filePath As String, ByVal timePosStart As Integer, ByVal timePosEnd As Integer, ByVal dataPosStart As Integer, ByVal dataPosEnd As Integer, ByVal AAVSOData As Boolean) As Boolean

        Dim stream As StreamReader
        Dim line As String
        Dim data As String

        Try
            stream = New System.IO.StreamReader(filePath)

            ' For AAVSO data we need to find a specific text that tells
            ' us where the actual data starts
            If AAVSOData Then
                ' Skips the header. The "**BEGIN**" line itself is consumed, so data starts on the
                ' next line.
                Do
                    line = stream.ReadLine.Trim
                    If line = "**BEGIN**" Then Exit Do
                Loop While Not line Is Nothing
            End If

            mDataFilePath = filePath

            line = stream.ReadLine()
            Do While Not line Is Nothing
                ' Most files puts an explizit "end of data" sign at the end of the date. So look for it
                If line = "**END**" Then Exit Do

                data = Trim(Mid(line, timePosStart + 1, timePosEnd - timePosStart + 1))
                ' Both positions are included. Mid takes what the line holds of a column, so an
                ' unreadable or missing column becomes 0 instead of dropping the line, which keeps
                ' time and data paired.
                RemoveStrings(data)
                mTimeArray.Add(Util.ToDbl(data))

                data = Trim(Mid(line, dataPosStart + 1, dataPosEnd - dataPosStart + 1))
                RemoveStrings(data)
                mDataArray.Add(Util.ToDbl(data))

                ' Get next line
                line = stream.ReadLine()
            Loop

            stream.Close()

            CalcStat()
            CopyToArrays()

            ReadFromFile = True

        Catch ex As Exception
            If Not stream Is Nothing Then stream.Close()
            Util.ShowError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Mean and sample standard deviation of all raw data values, accumulated in Single. A single
    ''' value gives a divisor of 0.
    ''' </summary>
    Private Sub CalcStat()

        Dim n As Single

        ' Calculate some statistics
        mMean = 0
        mStd = 0
        If mDataArray.Count > 0 Then
            For Each n In mDataArray
                mMean += n
            Next n

            mMean /= mDataArray.Count

            For Each n In mDataArray
                mStd += (n - mMean) * (n - mMean)
            Next n

            mStd /= (mDataArray.Count - 1)
            mStd = CSng(Sqrt(mStd))
        End If

    End Sub

    ''' <summary>
    ''' One-to-one copy of the raw lists; no averaging.
    ''' </summary>
    Private Sub CopyToArrays()
        Dim i As Integer
        Try
            ' Copy values to the arrays
            ReDim mAvgTime(mTimeArray.Count - 1)
            ReDim mAvgData(mTimeArray.Count - 1)
            For i = 0 To mTimeArray.Count - 1
                mAvgTime(i) = CDbl(mTimeArray(i))
                mAvgData(i) = CDbl(mDataArray(i))
            Next i
        Catch ex As Exception
            Util.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Splits at the first space; tab is tried only if there is no space, and comma only if there
    ''' is neither. Everything after the separator must be one number, so a line with a third column
    ''' is rejected. Returns False after an exception.
    ''' </summary>
    Private Function ReadColumns(ByVal line As String, ByRef time As Double, ByRef value As Double) As Boolean

        Dim t, v As Double
        Dim i As Integer
        Dim data As String

        Try
            ' The file can have separator, space, tab or comma
            ' Get position of separator
            i = InStr(line, " ")
            If i = 0 Then i = InStr(line, vbTab)
            If i = 0 Then i = InStr(line, ",")
            If i = 0 Then Return False

            ' Get the time in the row
            data = line.Substring(0, i - 1)
            data = Trim(data)

            ' If worng decimal separator has been added the repace it
            data = data.Replace(Definitions.WrongDecSep, Definitions.DecSep)
            If Not IsNumeric(data) Then Return False

            ' We are using a function ToDbl() to parse double from strings.
            t = Util.ToDbl(data)

            ' Get value in the row
            data = line.Substring(i, line.Length - i)
            data = Trim(data)
            If data.Length = 0 Then Return False
            data = data.Replace(Definitions.WrongDecSep, Definitions.DecSep)
            If Not IsNumeric(data) Then Return False
            v = Util.ToDbl(data)

            time = t
            value = v

            Return True

        Catch ex As Exception
            Util.ShowError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Sometimes characters that could not be shown have found it self into the data.
    ''' We will try to remove all such. If it is not possible, we will return a zero value
    ''' </summary>
    Private Sub RemoveStrings(ByRef data As String)

        Try
            ' If worng decimal separator has been added the repace it
            data = data.Replace(Definitions.WrongDecSep, Definitions.DecSep)

            ' Loop until we have achived a number
            ' OBS! The number can not end with a separator!
            While Not IsNumeric(data) And data.Length > 0
                data = Trim(data.Substring(0, data.Length - 1))
            End While

            ' If no numeric value found then return zero
            If data.Length = 0 Then data = "0"

        Catch ex As Exception
            Util.ShowError(ex)
            data = "0"
        End Try

    End Sub

#End Region

End Class

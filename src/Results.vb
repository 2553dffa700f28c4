' Holds the settings and output of one analysis run: public fields carry the run parameters and
' labels, and array properties carry the computed values and the maxima. Option Strict On makes
' every conversion in this file explicit. Each property stores and returns the array reference it
' is given, so a caller that edits a returned array also edits this result. The Serializable
' attribute puts every field, arrays included, into the serialized form.
Option Strict On

''' <summary>
''' Container for results of one RENTETEC analysis. All three dimensions (time, freq and RENTETEC-parameter) 
''' are held here.
''' </summary>
<Serializable()> _
Public Class Results

    ''' <summary>
    ''' These public fields are not validated; RunDateTime holds DateTime.MinValue until it is
    ''' assigned.
    ''' </summary>
    Public RunDateTime As DateTime
    Public LowTime As Double
    Public HighTime As Double
    Public TimeStep As Double
    Public LowFreq As Double
    Public HighFreq As Double
    Public FreqStep As Double
    Public Constant As Double
    Public TimeSteps As Long
    Public FreqSteps As Long
    Public BinWidth As Double
    Public Name As String ' Name of result
    Public Comment As String

#Region " Data values "

    ''' <summary>
    ''' Each array stays Nothing until its setter is called, and nothing here ties their lengths
    ''' together.
    ''' </summary>
    Private mTimes() As Double
    Private mFreqs() As Double
    Private mRENTETEC() As Double

#End Region

#Region " Maximum values "

    ''' <summary>
    ''' These are filled separately from the data arrays; no link in length or order to Times is
    ''' enforced here.
    ''' </summary>
    Private mMaxTimes() As Double
    Private mMaxRENTETEC() As Double
    Private mMaxPeriod() As Double
    Private mMaxFreq() As Double
    Private mMaxAmp() As Double

#End Region

#Region " Properties "

    Public Property Times() As Double()
        Get
            Return mTimes
        End Get
        Set(ByVal Value As Double())
            mTimes = Value
        End Set
    End Property

    Public Property Freqs() As Double()
        Get
            Return mFreqs
        End Get
        Set(ByVal Value As Double())
            mFreqs = Value
        End Set
    End Property

    Public Property RENTETEC() As Double()
        Get
            Return mRENTETEC
        End Get
        Set(ByVal Value As Double())
            mRENTETEC = Value
        End Set
    End Property

    Public Property MaxTimes() As Double()
        Get
            Return mMaxTimes
        End Get
        Set(ByVal Value As Double())
            mMaxTimes = Value
        End Set
    End Property

    Public Property MaxRENTETEC() As Double()
        Get
            Return mMaxRENTETEC
        End Get
        Set(ByVal Value As Double())
            mMaxRENTETEC = Value
        End Set
    End Property

    Public Property MaxPeriod() As Double()
        Get
            Return mMaxPeriod
        End Get
        Set(ByVal Value As Double())
            mMaxPeriod = Value
        End Set
    End Property

    Public Property MaxFreq() As Double()
        Get
            Return mMaxFreq
        End Get
        Set(ByVal Value As Double())
            mMaxFreq = Value
        End Set
    End Property

    Public Property MaxAmp() As Double()
        Get
            Return mMaxAmp
        End Get
        Set(ByVal Value As Double())
            mMaxAmp = Value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Container class holding all infromation about the analysis
''' </summary>
<Serializable()> _
Public Class AnalysisContainer

#Region " Member variables "

    ''' <summary>
    ''' Stays Nothing until Name is set.
    ''' </summary>
    Private mName As String
    Private mObs As Observations
    ''' <summary>
    ''' Set independently of mResultHistory; assigning a new value does not place the old one in the
    ''' history.
    ''' </summary>
    Private mCurrentResults As Results
    ''' <summary>
    ''' Created with the object and never replaced, since ResultHistory has no setter; callers add
    ''' and remove entries through the returned table itself.
    ''' </summary>
    Private mResultHistory As New Hashtable

#End Region

#Region " Public properties "

    Public ReadOnly Property ResultHistory() As Hashtable
        Get
            Return mResultHistory
        End Get
    End Property

    Public Property CurrentResults() As Results
        Get
            Return mCurrentResults
        End Get
        Set(ByVal value As Results)
            mCurrentResults = value
        End Set
    End Property

    Public Property Observations() As Observations
        Get
            Return mObs
        End Get
        Set(ByVal value As Observations)
            mObs = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

#End Region

End Class

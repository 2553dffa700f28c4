' Splash form that keeps one shared default instance, reached through DefInstance, and closes when
' Continue is clicked.
Option Strict Off
Option Explicit On

Friend Class frmSplash
#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmSplash
    ''' <summary>
    ''' True only while DefInstance is building a new form, so the constructor knows to record that
    ''' form as the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    Public Sub New()
        MyBase.New()
        ' An instance becomes the default only if none is recorded yet; any exception from the
        ' entry-point lookup is swallowed, leaving no default.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Public Shared Property DefInstance() As frmSplash
        Get
            ' A missing or disposed default, for example one closed by Continue, is replaced with
            ' a new form, so the getter never returns a disposed instance.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmSplash
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmSplash)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
        Me.Close()
    End Sub
End Class

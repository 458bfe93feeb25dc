''' <summary>
''' Exposes a status-strip label and progress bar as plain Text, Value and Maximum properties, so
''' callers can report progress without touching the controls. Either control may be Nothing: the
''' getters then return 0 or an empty string and the setters do nothing, so callers need no null
''' checks of their own.
''' </summary>
Public Class ProgressMonitor
    Private m_ProgressLabel As System.Windows.Forms.ToolStripLabel
    Private m_ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Private m_UpdateUI As Boolean

    Public Sub New(ByVal progressLabel As System.Windows.Forms.ToolStripLabel, ByVal progressBar As System.Windows.Forms.ToolStripProgressBar)
        m_ProgressLabel = progressLabel
        m_ProgressBar = progressBar
        m_UpdateUI = True

    End Sub

    Public Property UpdateUI() As Boolean
        Get
            Return m_UpdateUI
        End Get
        Set(ByVal value As Boolean)
            m_UpdateUI = value
        End Set
    End Property


    ''' <summary>
    ''' No separate copy is kept: this reads and writes the bar's own Maximum, so the Value setter's
    ''' bound check compares against the bar's current limit.
    ''' </summary>
    Public Property Maximum() As Integer
        Get
            If Not m_ProgressBar Is Nothing Then
                Return m_ProgressBar.Maximum
            End If
            Return 0
        End Get
        Set(ByVal value As Integer)
            If Not m_ProgressBar Is Nothing Then

                m_ProgressBar.Maximum = value
                If m_UpdateUI Then

                End If
            End If
        End Set
    End Property

    Public Property Value() As Integer
        Get
            If Not m_ProgressBar Is Nothing Then
                Return m_ProgressBar.Value
            End If
            Return 0
        End Get
        Set(ByVal NewValue As Integer)
            If Not m_ProgressBar Is Nothing Then
                ' A value above Maximum is dropped without error, e.g. with Maximum 100 setting
                ' 150 leaves the bar unchanged. A value below the bar's Minimum still reaches the
                ' bar, which throws ArgumentOutOfRangeException.
                If NewValue <= Maximum Then
                    m_ProgressBar.Value = NewValue
                    If m_UpdateUI Then
                    End If
                End If
            End If

        End Set
    End Property

    Public Property Text() As String
        Get
            If Not m_ProgressLabel Is Nothing Then
                Return m_ProgressLabel.Text
            End If
            Return ""
        End Get
        Set(ByVal value As String)
            If Not m_ProgressLabel Is Nothing Then
                m_ProgressLabel.Text = value
                If m_UpdateUI Then
                End If
            End If
        End Set
    End Property
End Class

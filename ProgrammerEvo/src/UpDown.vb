''' <summary>
''' Integer spinner built from two stacked buttons: clicking the upper or lower one steps the value
''' by one within an inclusive Minimum to Maximum range. UpClick or DownClick is raised only when
''' the value actually moved. The Minimum and Maximum setters clamp Value into the new range and
''' refuse to cross each other, so moving the range from 0–100 to 200–300 must set Maximum before
''' Minimum.
''' </summary>
Public Class UpDown
    Public Sub New()
        InitializeComponent()
        m_Minimum = 0
        m_Maximum = 100
        m_Value = m_Minimum
    End Sub

    Private m_Maximum As Integer
    Private m_Minimum As Integer
    Private m_Value As Integer

    Public Property Maximum() As Integer
        Get
            Return m_Maximum
        End Get
        Set(ByVal value As Integer)
            If value < m_Minimum Then
                Throw New ArgumentException("Maximum cannot be less then minimum")
            End If
            m_Maximum = value
            If m_Value > m_Maximum Then
                m_Value = m_Maximum
            End If
        End Set
    End Property


    Public Property Minimum() As Integer
        Get
            Return m_Minimum
        End Get
        Set(ByVal value As Integer)
            If value > m_Maximum Then
                Throw New ArgumentException("Minimum cannot be greater then maximum")
            End If
            m_Minimum = value
            If m_Value < m_Minimum Then
                m_Value = m_Minimum
            End If
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return m_Value
        End Get
        Set(ByVal value As Integer)
            If value < Minimum Or value > Maximum Then
                Throw New ArgumentException("Value cannot be less then minium nor greater then maximum")
            End If
            m_Value = value
        End Set
    End Property


    Public Event UpClick As System.EventHandler
    Public Event DownClick As System.EventHandler

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Dim width As Integer = Me.Width
        ' Half the height is rounded to even. Height 27 gives 13.5, which becomes 14, so the lower
        ' button at y 14 reaches 28, one pixel past the control. Height 25 gives 12.5, which
        ' becomes 12, leaving a one-pixel gap at the bottom.
        Dim height As Integer = CType(Me.Height / 2, Integer)
        MyBase.OnResize(e)

        ButtonUp.Location = New Point(0, 0)
        ButtonUp.Size = New Size(width, height)

        ButtonDown.Location = New Point(0, height)
        ButtonDown.Size = New Size(width, height)
    End Sub

    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click

        ' At Maximum the click is ignored and no event fires. The event is raised after the
        ' increment, so handlers read the new Value.
        If m_Value < m_Maximum Then
            m_Value += 1
            RaiseEvent UpClick(Me, e)
        End If

    End Sub

    Private Sub ButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDown.Click
        If m_Value > m_Minimum Then
            m_Value -= 1
            RaiseEvent DownClick(Me, e)

        End If
    End Sub
End Class

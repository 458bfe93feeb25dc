' Extends TabControl so the tab strip can be hidden. When HideTabs is set, Multiline is forced on
' and DisplayRectangle covers the whole control, so the page fills it. When tabs are shown,
' DisplayRectangle works out the space left beside the tab strip from the item size, row count,
' appearance and alignment.
Imports System.ComponentModel
<ToolboxBitmap(GetType(TabControl))> _
Public Class CustomTabControl
    Inherits TabControl

    Private m_HideTabs As Boolean

    <DefaultValue(False)> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property HideTabs() As Boolean
        Get
            Return Me.m_HideTabs
        End Get
        Set(ByVal value As Boolean)
            ' Setting HideTabs also forces Multiline on; UpdateStyles then makes the control apply
            ' its styles again.
            If Me.m_HideTabs <> value Then
                Me.m_HideTabs = value
                If value Then
                    Me.Multiline = True
                End If
                Me.UpdateStyles()
            End If
        End Set
    End Property

    <RefreshProperties(RefreshProperties.All)> _
    Public Overloads Property Multiline() As Boolean
        Get
            If Me.HideTabs Then
                Return True
            Else
                Return MyBase.Multiline
            End If
        End Get
        Set(ByVal value As Boolean)
            ' While tabs are hidden, any value assigned is ignored and the base stays multiline.
            If Me.HideTabs Then
                MyBase.Multiline = True
            Else
                MyBase.Multiline = value
            End If
        End Set
    End Property

    Public Overrides ReadOnly Property DisplayRectangle() As System.Drawing.Rectangle
        Get
            If Me.HideTabs Then
                Return New Rectangle(0, 0, Me.Width, Me.Height)
            Else
                Dim TabStripHeight As Integer
                Dim TabHeight As Integer

                ' TabAlignment orders Top and Bottom before Left and Right, so horizontal strips
                ' use the item height and vertical strips use the item width as the tab thickness.
                If Me.Alignment <= TabAlignment.Bottom Then
                    TabHeight = MyBase.ItemSize.Height
                Else
                    TabHeight = MyBase.ItemSize.Width
                End If

                ' Example: ItemSize.Height 18 with 2 rows gives 5 + 36 = 41 for normal tabs, or (3
                ' + 18) * 2 = 42 for buttons. With Top alignment the first gives Rectangle(4, 41,
                ' Width - 8, Height - 45).
                If Me.Appearance = TabAppearance.Normal Then
                    TabStripHeight = 5 + (TabHeight * MyBase.RowCount)
                Else
                    TabStripHeight = (3 + TabHeight) * MyBase.RowCount
                End If

                Select Case Me.Alignment
                    Case TabAlignment.Bottom
                        Return New Rectangle(4, 4, Me.Width - 8, Me.Height - TabStripHeight - 4)
                    Case TabAlignment.Left
                        Return New Rectangle(TabStripHeight, 4, Me.Width - TabStripHeight - 4, Me.Height - 8)
                    Case TabAlignment.Right
                        Return New Rectangle(4, 4, Me.Width - TabStripHeight - 4, Me.Height - 8)
                    Case Else
                        Return New Rectangle(4, TabStripHeight, Me.Width - 8, Me.Height - TabStripHeight - 4)
                End Select
            End If
        End Get
    End Property

End Class

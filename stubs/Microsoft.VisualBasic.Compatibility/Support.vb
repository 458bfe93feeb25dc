' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.Support and its small types (FixedLengthString,
' ListBoxItem, MouseButtonConstants), written from the program's calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support
        Private mTwipsX, mTwipsY As Double

        ''' <summary>
        ''' Strings.Format with the VB6 rules the callers rely on: a numeric or date string is formatted as
        ''' a number or a date, and a date style reads as VB6 (D/Y any case, m after h or before s is
        ''' minutes, n minutes, h 24-hour unless AM/PM).
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If TypeOf Expression Is String AndAlso Style <> "" Then
                If IsNumeric(Expression) Then
                    Expression = CDbl(Expression)
                ElseIf IsDate(Expression) Then
                    Expression = CDate(Expression)
                Else
                    ' A string that is neither numeric nor a date comes back unchanged, whatever
                    ' the Style. The library's Support.Format applies VB6 string formats such as
                    ' "@" and ">" to such a string.
                    Return CStr(Expression)
                End If
            End If
            If TypeOf Expression Is Date Then Style = StileData(Style)
            Return Strings.Format(Expression, Style)
        End Function

        Private Function StileData(ByVal Style As String) As String
            Dim ris As New System.Text.StringBuilder
            Dim ampm As Boolean = Style.ToUpper().Contains("AM/PM")
            Dim prec As Char = " "c
            Dim i As Integer = 0
            While i < Style.Length
                Dim c As Char = Char.ToLower(Style(i))
                Dim n As Integer = 1
                While i + n < Style.Length AndAlso Char.ToLower(Style(i + n)) = c
                    n += 1
                End While
                Select Case c
                    Case "d"c, "y"c, "s"c
                        ris.Append(c, n)
                    Case "h"c
                        ris.Append(If(ampm, "h"c, "H"c), n)
                    Case "n"c
                        c = "m"c
                        ris.Append("m"c, n)
                    Case "m"c
                        Dim j As Integer = i + n
                        While j < Style.Length AndAlso Not Char.IsLetter(Style(j))
                            j += 1
                        End While
                        Dim minuti As Boolean = prec = "h"c OrElse (j < Style.Length AndAlso Char.ToLower(Style(j)) = "s"c)
                        ris.Append(If(minuti, "m"c, "M"c), n)
                    Case Else
                        ris.Append(Style, i, n)
                End Select
                If Char.IsLetter(c) Then prec = c
                i += n
            End While
            Return ris.ToString()
        End Function

        Private Sub LeggiDpi()
            If mTwipsX = 0 Then
                Using b As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(b)
                    mTwipsX = 1440 / g.DpiX
                    mTwipsY = 1440 / g.DpiY
                End Using
            End If
        End Sub

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            LeggiDpi()
            Return X / mTwipsX
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            LeggiDpi()
            Return Y / mTwipsY
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            LeggiDpi()
            Return X * mTwipsX
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            LeggiDpi()
            Return Y * mTwipsY
        End Function

        Private Function Elementi(ByVal ctl As Control) As IList
            If TypeOf ctl Is ComboBox Then Return CType(ctl, ComboBox).Items
            Return CType(ctl, ListBox).Items
        End Function

        Public Function GetItemData(ByVal ctl As Control, ByVal Index As Integer) As Integer
            Dim it As Object = Elementi(ctl)(Index)
            If TypeOf it Is ListBoxItem Then Return CType(it, ListBoxItem).ItemData
            Return 0
        End Function

        Public Sub SetItemData(ByVal ctl As Control, ByVal Index As Integer, ByVal ItemData As Integer)
            Dim el As IList = Elementi(ctl)
            If TypeOf el(Index) Is ListBoxItem Then
                CType(el(Index), ListBoxItem).ItemData = ItemData
            Else
                el(Index) = New ListBoxItem(el(Index).ToString(), ItemData)
            End If
        End Sub

        Public Function GetItemString(ByVal ctl As Control, ByVal Index As Integer) As String
            Return Elementi(ctl)(Index).ToString()
        End Function

        Public Sub SetItemString(ByVal ctl As Control, ByVal Index As Integer, ByVal Item As String)
            Dim el As IList = Elementi(ctl)
            If TypeOf el(Index) Is ListBoxItem Then
                el(Index) = New ListBoxItem(Item, CType(el(Index), ListBoxItem).ItemData)
            Else
                el(Index) = Item
            End If
        End Sub

        Public Function CopyArray(ByVal Source As Array) As Array
            If Source Is Nothing Then Return Nothing
            Return CType(Source.Clone(), Array)
        End Function

        Public Sub ShowForm(ByVal Form As Form, Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As Form = Nothing)
            If Modal = 1 Then
                Form.ShowDialog(OwnerForm)
            Else
                Form.Show(OwnerForm)
            End If
        End Sub
    End Module

    ''' <summary>
    ''' A String * n of VB6: starts as n Chr(0), an assigned value is cut or padded with spaces to n.
    ''' </summary>
    Public Class FixedLengthString
        Private ReadOnly mMax As Integer
        Private mValore As String

        Public Sub New(ByVal MaxChars As Integer)
            mMax = MaxChars
            mValore = New String(ChrW(0), MaxChars)
        End Sub

        Public Sub New(ByVal MaxChars As Integer, ByVal InitialValue As String)
            Me.New(MaxChars)
            Value = InitialValue
        End Sub

        Public Property Value() As String
            Get
                Return mValore
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                mValore = If(value.Length >= mMax, value.Substring(0, mMax), value.PadRight(mMax))
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return mValore
        End Function
    End Class

    ''' <summary>
    ''' A list or combo item: shows ItemString and carries ItemData.
    ''' </summary>
    Public Class ListBoxItem
        Public ItemString As String
        Public ItemData As Integer

        Public Sub New(ByVal ItemString As String, ByVal ItemData As Integer)
            Me.ItemString = ItemString
            Me.ItemData = ItemData
        End Sub

        Public Overrides Function ToString() As String
            Return ItemString
        End Function
    End Class

    Public Enum MouseButtonConstants
        LeftButton = 1
        RightButton = 2
        MiddleButton = 4
    End Enum

End Namespace

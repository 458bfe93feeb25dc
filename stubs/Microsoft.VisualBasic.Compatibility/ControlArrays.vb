' Stand-in for the control arrays of Microsoft.VisualBasic.Compatibility.VB6: each re-raises, with the member
' control as sender, the events the program's handlers name.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class LabelArray
        Inherits ControlArrayOf(Of Label)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits ControlArrayOf(Of GroupBox)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class PanelArray
        Inherits ControlArrayOf(Of Panel)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits ControlArrayOf(Of Button)
        Public Event Click As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
        ''' <summary>
        ''' Click is the only event forwarded, and the only one ButtonArray declares. The library's
        ''' ButtonArray also declares and re-raises the Button's other events, such as Enter, Leave
        ''' and KeyPress, so a handler for those has no event to attach to here. Each array in this
        ''' file likewise forwards only the events it declares.
        ''' </summary>
        Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
            AddHandler CType(o, Button).Click, Sub(s, e) RaiseEvent Click(s, e)
        End Sub
    End Class

    Public Class ToolStripMenuItemArray
        Inherits ControlArrayOf(Of ToolStripMenuItem)
        Public Event Click As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
        Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
            AddHandler CType(o, ToolStripMenuItem).Click, Sub(s, e) RaiseEvent Click(s, e)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits ControlArrayOf(Of RadioButton)
        Public Event CheckedChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
        Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
            AddHandler CType(o, RadioButton).CheckedChanged, Sub(s, e) RaiseEvent CheckedChanged(s, e)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits ControlArrayOf(Of CheckBox)
        Public Event CheckStateChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
        Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
            AddHandler CType(o, CheckBox).CheckStateChanged, Sub(s, e) RaiseEvent CheckStateChanged(s, e)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits ControlArrayOf(Of TextBox)
        Public Event TextChanged As EventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
        Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
            Dim ctl As TextBox = CType(o, TextBox)
            AddHandler ctl.TextChanged, Sub(s, e) RaiseEvent TextChanged(s, e)
            AddHandler ctl.Enter, Sub(s, e) RaiseEvent Enter(s, e)
            AddHandler ctl.Leave, Sub(s, e) RaiseEvent Leave(s, e)
            AddHandler ctl.KeyPress, Sub(s, e) RaiseEvent KeyPress(s, e)
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits ControlArrayOf(Of ComboBox)
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
        Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
            AddHandler CType(o, ComboBox).SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(s, e)
        End Sub
    End Class

    Public Class ListBoxArray
        Inherits ControlArrayOf(Of ListBox)
        Public Event DoubleClick As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
        Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
            AddHandler CType(o, ListBox).DoubleClick, Sub(s, e) RaiseEvent DoubleClick(s, e)
        End Sub
    End Class

    Public Class CheckedListBoxArray
        Inherits ControlArrayOf(Of CheckedListBox)
        Public Event SelectedIndexChanged As EventHandler
        Public Event MouseDoubleClick As MouseEventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
        Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
            Dim ctl As CheckedListBox = CType(o, CheckedListBox)
            AddHandler ctl.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(s, e)
            AddHandler ctl.MouseDoubleClick, Sub(s, e) RaiseEvent MouseDoubleClick(s, e)
        End Sub
    End Class

    Public Class TreeViewArray
        Inherits ControlArrayOf(Of TreeView)
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event NodeMouseClick As TreeNodeMouseClickEventHandler
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
        Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
            Dim ctl As TreeView = CType(o, TreeView)
            AddHandler ctl.KeyDown, Sub(s, e) RaiseEvent KeyDown(s, e)
            AddHandler ctl.KeyUp, Sub(s, e) RaiseEvent KeyUp(s, e)
            AddHandler ctl.NodeMouseClick, Sub(s, e) RaiseEvent NodeMouseClick(s, e)
        End Sub
    End Class

End Namespace

' Groups CE64DipSW controls into a VB6-style control array, where each switch is looked up by a
' Short index. The ProvideProperty attribute and the IExtenderProvider methods give every
' CE64DipSW on a form an extra Index property in the designer. Get, set, serialize and reset calls
' for that property all go to the BaseControlArray helpers, which keep the control-to-index
' mapping.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility
Imports System.ComponentModel
Imports CE64DipSwitch

<ProvideProperty("Index", GetType(CE64DipSW))> _
Public Class CE64DipSWArray
    Inherits Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray
    Implements IExtenderProvider

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Container As IContainer)
        MyBase.New(Container)
    End Sub

    <EditorBrowsableAttribute(EditorBrowsableState.Never)> _
    Function CanExtend(ByVal target As Object) As Boolean Implements IExtenderProvider.CanExtend
        If TypeOf target Is CE64DipSW Then
            Return MyBase.BaseCanExtend(target)
        End If
    End Function

    Function GetIndex(ByVal o As CE64DipSW) As Short
        Return MyBase.BaseGetIndex((o))
    End Function

    <EditorBrowsableAttribute(EditorBrowsableState.Never)> _
    Sub SetIndex(ByVal o As CE64DipSW, ByVal Index As Short)
        MyBase.BaseSetIndex(o, Index)
    End Sub

    <EditorBrowsableAttribute(EditorBrowsableState.Never)> _
    Function ShouldSerializeIndex(ByVal o As CE64DipSW) As Boolean
        Return MyBase.BaseShouldSerializeIndex(o)
    End Function

    <EditorBrowsableAttribute(EditorBrowsableState.Never)> _
    Sub ResetIndex(ByVal o As CE64DipSW)
        MyBase.BaseResetIndex((o))
    End Sub

    ''' <summary>
    ''' The default property lets callers write array(3) to get the switch registered under index 3;
    ''' the base lookup result is cast back to CE64DipSW.
    ''' </summary>
    Default ReadOnly Property Item(ByVal Index As Short) As CE64DipSW
        Get
            Item = CType(MyBase.BaseGetItem(Index), CE64DipSW)
        End Get
    End Property

    ''' <summary>
    ''' Tells the base array which control type it manages.
    ''' </summary>
    Protected Overrides Function GetControlInstanceType() As Type
        Return GetType(CE64DipSW)
    End Function

    Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
        Dim ctl As CE64DipSW = CType(o, CE64DipSW)
    End Sub

End Class

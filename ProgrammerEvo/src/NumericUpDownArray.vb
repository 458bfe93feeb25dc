Option Strict Off
Option Explicit On
''' <summary>
''' The ProvideProperty attribute makes the designer show an Index property on each NumericUpDown.
''' It is backed by the GetIndex and SetIndex pair below, so their names must stay matched to
''' "Index".
''' </summary>
<System.ComponentModel.ProvideProperty("Index", GetType(System.Windows.Forms.NumericUpDown))> _
Friend Class NumericUpDownArray
	Inherits Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray
	Implements System.ComponentModel.IExtenderProvider

	''' <summary>
	''' Any other target type falls through and returns the default False, so only NumericUpDown
	''' controls join the array.
	''' </summary>
	Public Overloads Function CanExtend(ByVal Target As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
		If TypeOf Target Is System.Windows.Forms.NumericUpDown Then
			CanExtend = BaseCanExtend(Target)
		End If
	End Function
	
    ''' <summary>
    ''' Shadows hides the base members that take an Object, so the designer sees signatures typed
    ''' for NumericUpDown.
    ''' </summary>
    Public Shadows Function GetIndex(ByVal o As System.Windows.Forms.NumericUpDown) As Short
		'UPGRADE_WARNING: Couldn't resolve default property of object o. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		GetIndex = BaseGetIndex(o)
	End Function
	
    Public Shadows Sub SetIndex(ByVal o As System.Windows.Forms.NumericUpDown, ByVal Index As Short)
		'UPGRADE_WARNING: Couldn't resolve default property of object o. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		BaseSetIndex(o, Index)
	End Sub
	
    Public Shadows Function ShouldSerializeIndex(ByVal o As System.Windows.Forms.NumericUpDown) As Boolean
		'UPGRADE_WARNING: Couldn't resolve default property of object o. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		ShouldSerializeIndex = BaseShouldSerializeIndex(o)
	End Function
	
    Public Shadows Sub ResetIndex(ByVal o As System.Windows.Forms.NumericUpDown)
		'UPGRADE_WARNING: Couldn't resolve default property of object o. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		BaseResetIndex(o)
	End Sub
	
	Default Public ReadOnly Property Item(ByVal Index As Short) As System.Windows.Forms.NumericUpDown
		Get
			'UPGRADE_WARNING: Couldn't resolve default property of object BaseGetItem(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Item = BaseGetItem(Index)
		End Get
	End Property
	''' <summary>
	''' ClickEvent and ValueChangedEvent are the hidden delegates behind the events declared below.
	''' A control receives only the handlers already subscribed when it is hooked up.
	''' </summary>
	Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
        Dim ctl As System.Windows.Forms.NumericUpDown = CType(o, System.Windows.Forms.NumericUpDown)
		If Not IsNothing(ClickEvent) Then
			AddHandler ctl.Click, ClickEvent
		End If
		If Not IsNothing(ValueChangedEvent) Then
			AddHandler ctl.ValueChanged, ValueChangedEvent
		End If
	End Sub
	Protected Overrides Function GetControlInstanceType() As System.Type
		Return GetType(System.Windows.Forms.NumericUpDown)
	End Function
	Public Event Click As System.EventHandler
	Public Event ValueChanged As System.EventHandler
	Public Sub New()
		MyBase.New()
	End Sub
	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		MyBase.New(Container)
	End Sub
End Class

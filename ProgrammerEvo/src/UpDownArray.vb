Option Strict Off
Option Explicit On
''' <summary>
''' Index array of the UpDown controls, written like NumericUpDownArray. No handler subscribes to this
''' array, so it forwards no events.
''' </summary>
<System.ComponentModel.ProvideProperty("Index", GetType(UpDown))> _
Friend Class UpDownArray
	Inherits Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray
	Implements System.ComponentModel.IExtenderProvider

	''' <summary>
	''' Only UpDown targets reach the base check. For anything else CanExtend keeps its default
	''' False.
	''' </summary>
	Public Overloads Function CanExtend(ByVal Target As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
		If TypeOf Target Is UpDown Then
			CanExtend = BaseCanExtend(Target)
		End If
	End Function

	''' <summary>
	''' This is the getter of the Index property provided to UpDown controls. The base array stores
	''' each control's index.
	''' </summary>
	Public Shadows Function GetIndex(ByVal o As UpDown) As Short
		GetIndex = BaseGetIndex(o)
	End Function

	''' <summary>
	''' The setter registers the control under the given Short index.
	''' </summary>
	Public Shadows Sub SetIndex(ByVal o As UpDown, ByVal Index As Short)
		BaseSetIndex(o, Index)
	End Sub

	''' <summary>
	''' The designer uses this, and ResetIndex, to decide whether an UpDown's Index appears in the
	''' generated code.
	''' </summary>
	Public Shadows Function ShouldSerializeIndex(ByVal o As UpDown) As Boolean
		ShouldSerializeIndex = BaseShouldSerializeIndex(o)
	End Function

	Public Shadows Sub ResetIndex(ByVal o As UpDown)
		BaseResetIndex(o)
	End Sub

	''' <summary>
	''' Looks up an UpDown by Short index. The base result is converted implicitly, because Option
	''' Strict is Off.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal Index As Short) As UpDown
		Get
			Item = BaseGetItem(Index)
		End Get
	End Property
	''' <summary>
	''' Left empty, so no UpDown event is routed through the array.
	''' </summary>
	Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
	End Sub
	Protected Overrides Function GetControlInstanceType() As System.Type
		Return GetType(UpDown)
	End Function
	Public Sub New()
		MyBase.New()
	End Sub
	''' <summary>
	''' The designer calls this overload to add the array to the form's components container.
	''' </summary>
	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		MyBase.New(Container)
	End Sub
End Class

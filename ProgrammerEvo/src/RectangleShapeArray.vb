Option Strict Off
Option Explicit On
''' <summary>
''' Index array of the rectangle shapes (the monitor lamps), written like NumericUpDownArray. No handler subscribes to this
''' array, so it forwards no events.
''' </summary>
<System.ComponentModel.ProvideProperty("Index", GetType(Microsoft.VisualBasic.PowerPacks.RectangleShape))> _
Friend Class RectangleShapeArray
	Inherits Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray
	Implements System.ComponentModel.IExtenderProvider

	''' <summary>
	''' CanExtend stays at its default False unless the target is a RectangleShape, so only
	''' rectangles get the Index property.
	''' </summary>
	Public Overloads Function CanExtend(ByVal Target As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
		If TypeOf Target Is Microsoft.VisualBasic.PowerPacks.RectangleShape Then
			CanExtend = BaseCanExtend(Target)
		End If
	End Function

	''' <summary>
	''' The getter for the designer-provided Index property. The index lives in the base array,
	''' keyed by the shape.
	''' </summary>
	Public Shadows Function GetIndex(ByVal o As Microsoft.VisualBasic.PowerPacks.RectangleShape) As Short
		GetIndex = BaseGetIndex(o)
	End Function

	''' <summary>
	''' Assigning an index registers the rectangle under it in the base array.
	''' </summary>
	Public Shadows Sub SetIndex(ByVal o As Microsoft.VisualBasic.PowerPacks.RectangleShape, ByVal Index As Short)
		BaseSetIndex(o, Index)
	End Sub

	''' <summary>
	''' Along with ResetIndex, this lets the designer decide whether to serialize a rectangle's
	''' Index.
	''' </summary>
	Public Shadows Function ShouldSerializeIndex(ByVal o As Microsoft.VisualBasic.PowerPacks.RectangleShape) As Boolean
		ShouldSerializeIndex = BaseShouldSerializeIndex(o)
	End Function

	Public Shadows Sub ResetIndex(ByVal o As Microsoft.VisualBasic.PowerPacks.RectangleShape)
		BaseResetIndex(o)
	End Sub

	''' <summary>
	''' Returns the rectangle stored at a Short index. With Option Strict Off, the conversion from
	''' the base result to RectangleShape is implicit.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal Index As Short) As Microsoft.VisualBasic.PowerPacks.RectangleShape
		Get
			Item = BaseGetItem(Index)
		End Get
	End Property
	''' <summary>
	''' Deliberately left empty, so no rectangle event is forwarded through the array.
	''' </summary>
	Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
	End Sub
	''' <summary>
	''' Returning the element type lets the base class know what kind of components it collects.
	''' </summary>
	Protected Overrides Function GetControlInstanceType() As System.Type
		Return GetType(Microsoft.VisualBasic.PowerPacks.RectangleShape)
	End Function
	Public Sub New()
		MyBase.New()
	End Sub
	''' <summary>
	''' The designer uses this constructor to place the array in the form's components container.
	''' </summary>
	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		MyBase.New(Container)
	End Sub
End Class

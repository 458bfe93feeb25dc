' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray (VB6 control arrays), written from its callers.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' Holds controls (or components) by Index. Events are hooked when a member is set, or at EndInit
    ''' while the designer is between BeginInit and EndInit.
    ''' </summary>
    Public MustInherit Class BaseControlArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mItems As New SortedList(Of Short, Object)
        Private ReadOnly mIndici As New Dictionary(Of Object, Short)
        Private ReadOnly mCollegati As New List(Of Object)
        Private mInInit As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Protected MustOverride Sub HookUpControlEvents(ByVal o As Object)
        Protected MustOverride Function GetControlInstanceType() As Type

        Protected Function BaseCanExtend(ByVal o As Object) As Boolean
            Return GetControlInstanceType().IsInstanceOfType(o)
        End Function

        Protected Function BaseGetIndex(ByVal o As Object) As Short
            If o IsNot Nothing AndAlso mIndici.ContainsKey(o) Then Return mIndici(o)
            Return -1
        End Function

        Protected Sub BaseSetIndex(ByVal o As Object, ByVal Index As Short)
            BaseResetIndex(o)
            If mItems.ContainsKey(Index) Then mIndici.Remove(mItems(Index))
            mItems(Index) = o
            mIndici(o) = Index
            If Not mInInit Then Collega(o)
        End Sub

        Protected Function BaseShouldSerializeIndex(ByVal o As Object) As Boolean
            Return mIndici.ContainsKey(o)
        End Function

        Protected Sub BaseResetIndex(ByVal o As Object)
            If mIndici.ContainsKey(o) Then
                mItems.Remove(mIndici(o))
                mIndici.Remove(o)
            End If
        End Sub

        Protected Function BaseGetItem(ByVal Index As Short) As Object
            If mItems.ContainsKey(Index) Then Return mItems(Index)
            Return Nothing
        End Function

        Private Sub Collega(ByVal o As Object)
            If mCollegati.Contains(o) Then Return
            mCollegati.Add(o)
            HookUpControlEvents(o)
        End Sub

        Public ReadOnly Property Count() As Short
            Get
                Return CShort(mItems.Count)
            End Get
        End Property

        Public Function UBound() As Short
            If mItems.Count = 0 Then Return -1
            Return mItems.Keys(mItems.Count - 1)
        End Function

        Public Function LBound() As Short
            If mItems.Count = 0 Then Return 0
            Return mItems.Keys(0)
        End Function

        Public Function GetEnumerator() As IEnumerator
            Return mItems.Values.GetEnumerator()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInInit = False
            For Each o As Object In mItems.Values
                Collega(o)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Typed Index members shared by the arrays below: SetIndex, GetIndex, Item and the designer pair.
    ''' </summary>
    Public MustInherit Class ControlArrayOf(Of T As Class)
        Inherits BaseControlArray
        Implements IExtenderProvider

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Function CanExtend(ByVal Target As Object) As Boolean Implements IExtenderProvider.CanExtend
            Return BaseCanExtend(Target)
        End Function

        Public Function GetIndex(ByVal o As T) As Short
            Return BaseGetIndex(o)
        End Function

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            BaseSetIndex(o, Index)
        End Sub

        Public Function ShouldSerializeIndex(ByVal o As T) As Boolean
            Return BaseShouldSerializeIndex(o)
        End Function

        Public Sub ResetIndex(ByVal o As T)
            BaseResetIndex(o)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return CType(BaseGetItem(Index), T)
            End Get
        End Property

        Protected Overrides Function GetControlInstanceType() As Type
            Return GetType(T)
        End Function

        ''' <summary>
        ''' An empty body, so LabelArray, GroupBoxArray and PanelArray, which do not override it,
        ''' re-raise no events of their members at all; the library's control arrays re-raise their
        ''' member controls' events.
        ''' </summary>
        Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
        End Sub
    End Class

End Namespace

' Stand-in for the VB6 migration run-time library: VB6 control arrays (elements indexed by the number in their
' name, arr_006 is arr(6)) and the joining of the form's <array>_<Event>(ByRef Index As Short) handlers.

Imports System.Linq.Expressions
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms

Namespace VBLibrary

    ''' <summary>What a form needs of any control array, whatever its element type.</summary>
    Friend Interface IVB6ControlArray
        ''' <summary>Calls handler(index) whenever the event eventName of an element (present or loaded later) fires.</summary>
        Sub JoinEvent(eventName As String, handler As Action(Of Short))
    End Interface

    Public Class VB6ControlArray(Of T)
        Implements IVB6ControlArray, IEnumerable(Of T)

        Private ReadOnly mItems As New SortedDictionary(Of Integer, T)
        Private ReadOnly mJoins As New List(Of KeyValuePair(Of String, Action(Of Short)))

        Public Sub New(elements As T())
            Dim position As Integer = 0
            For Each e In elements
                Dim index As Integer = IndexFromName(e)
                If index < 0 Then index = position
                mItems(index) = e
                position += 1
            Next
        End Sub

        ''' <summary>The element with the VB6 index (the number in its name); an index with no element throws.</summary>
        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Dim e As T = Nothing
                If Not mItems.TryGetValue(index, e) Then
                    Throw New IndexOutOfRangeException("Control array element " & index & " doesn't exist")
                End If
                Return e
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        ''' <summary>
        ''' VB6 Load arr(index): adds an element created at run time, joins it to the handlers the array's
        ''' elements already have, and, when it has no parent yet, puts it beside the array's last element.
        ''' </summary>
        Public Sub Load(index As Integer, element As T)
            If mItems.ContainsKey(index) Then
                Throw New InvalidOperationException("Control array element " & index & " already exists")
            End If
            Dim last As Object = If(mItems.Count > 0, CObj(mItems(mItems.Keys.Max())), Nothing)
            PlaceBeside(CObj(element), last)
            mItems(index) = element
            For Each j In mJoins
                Hook(element, index, j.Key, j.Value)
            Next
        End Sub

        Private Sub JoinEvent(eventName As String, handler As Action(Of Short)) Implements IVB6ControlArray.JoinEvent
            mJoins.Add(New KeyValuePair(Of String, Action(Of Short))(eventName, handler))
            For Each kv In mItems
                Hook(kv.Value, kv.Key, eventName, handler)
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return mItems.Values.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        ''' <summary>The number after the last "_" of the element's Name, or -1.</summary>
        Private Shared Function IndexFromName(element As T) As Integer
            Dim name As String = Nothing
            Dim p = CObj(element)?.GetType().GetProperty("Name", BindingFlags.Public Or BindingFlags.Instance, Nothing, GetType(String), Type.EmptyTypes, Nothing)
            If p IsNot Nothing Then name = CStr(p.GetValue(element, Nothing))
            If String.IsNullOrEmpty(name) Then Return -1
            Dim cut As Integer = name.LastIndexOf("_"c)
            Dim n As Integer
            If cut >= 0 AndAlso Integer.TryParse(name.Substring(cut + 1), n) Then Return n
            Return -1
        End Function

        Private Shared Sub PlaceBeside(element As Object, last As Object)
            If last Is Nothing Then Return
            If TypeOf element Is ToolStripItem AndAlso TypeOf last Is ToolStripItem Then
                Dim item = DirectCast(element, ToolStripItem)
                Dim lastItem = DirectCast(last, ToolStripItem)
                Dim owner As ToolStripDropDownItem = TryCast(lastItem.OwnerItem, ToolStripDropDownItem)
                If item.Owner Is Nothing AndAlso owner IsNot Nothing Then
                    owner.DropDownItems.Insert(owner.DropDownItems.IndexOf(lastItem) + 1, item)
                End If
            ElseIf TypeOf element Is Control AndAlso TypeOf last Is Control Then
                Dim c = DirectCast(element, Control)
                Dim lastControl = DirectCast(last, Control)
                If c.Parent Is Nothing AndAlso lastControl.Parent IsNot Nothing Then
                    lastControl.Parent.Controls.Add(c)
                End If
            End If
        End Sub

        ''' <summary>Adds to the element's event eventName (the most derived one: VB6 events shadow WinForms ones) a handler that calls handler(index).</summary>
        Private Shared Sub Hook(element As T, index As Integer, eventName As String, handler As Action(Of Short))
            Dim evt As EventInfo = Nothing
            Dim t As Type = CObj(element).GetType()
            Do While t IsNot Nothing AndAlso evt Is Nothing
                evt = t.GetEvent(eventName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly Or BindingFlags.IgnoreCase)
                t = t.BaseType
            Loop
            If evt Is Nothing Then Return
            Dim idx As Short = CShort(index)
            Dim call0 As Action = Sub() handler(idx)
            Dim invoke = evt.EventHandlerType.GetMethod("Invoke")
            Dim pars = invoke.GetParameters().Select(Function(p) Expression.Parameter(p.ParameterType, p.Name)).ToArray()
            Dim lambda = Expression.Lambda(evt.EventHandlerType, Expression.Invoke(Expression.Constant(call0)), pars)
            evt.AddEventHandler(element, lambda.Compile())
        End Sub

    End Class

    Friend Module VB6ControlArrayJoin

        ''' <summary>
        ''' Joins every method of the form named &lt;array field&gt;_&lt;Event&gt; (any case) that takes one Short
        ''' (the index) to the event of every element of that array.
        ''' </summary>
        Public Sub JoinHandlers(target As Object)
            Dim flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly
            Dim methods As New List(Of MethodInfo)
            Dim fields As New List(Of FieldInfo)
            Dim t As Type = target.GetType()
            Do While t IsNot Nothing AndAlso t IsNot GetType(Form)
                methods.AddRange(t.GetMethods(flags))
                fields.AddRange(t.GetFields(flags))
                t = t.BaseType
            Loop
            For Each f In fields
                Dim arr = TryCast(f.GetValue(target), IVB6ControlArray)
                If arr Is Nothing Then Continue For
                Dim prefix As String = f.Name & "_"
                For Each m In methods
                    If Not m.Name.StartsWith(prefix, StringComparison.OrdinalIgnoreCase) Then Continue For
                    Dim ps = m.GetParameters()
                    If ps.Length <> 1 Then Continue For
                    Dim pt As Type = ps(0).ParameterType
                    If pt.IsByRef Then pt = pt.GetElementType()
                    If pt IsNot GetType(Short) Then Continue For
                    Dim method As MethodInfo = m
                    arr.JoinEvent(m.Name.Substring(prefix.Length),
                                  Sub(index As Short)
                                      Try
                                          method.Invoke(target, New Object() {index})
                                      Catch ex As TargetInvocationException When ex.InnerException IsNot Nothing
                                          ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                                      End Try
                                  End Sub)
                Next
            Next
        End Sub

    End Module

End Namespace

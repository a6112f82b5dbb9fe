' Stand-in for VBLibrary.VB6ControlArray(Of T) (VB6 migration runtime): a VB6 control (or menu) array, indexed by the number in each member's name (cmdPLst_003 is cmdPLst(3)), raising its members' events to the form's <array>_<event>(Index, ...) handlers.
Imports System.Linq.Expressions
Imports System.Reflection
Imports System.Text.RegularExpressions

Namespace VBLibrary

    Public Class VB6ControlArray(Of T)
        Implements IEnumerable(Of T), IVB6ControlArrayBinding

        Private ReadOnly _items As New SortedDictionary(Of Integer, T)
        Private ReadOnly _names As New Dictionary(Of Integer, String)
        Private _owner As Object

        Public Sub New(ParamArray members As T())
            For i As Integer = 0 To members.Length - 1
                Dim m As T = members(i)
                If m Is Nothing Then Continue For
                Dim name As String = MemberName(m)
                Dim index As Integer = i
                ' VB6 members share one Name and each carries its own Index property; this stub
                ' takes the index from a name ending in _digits, or else the member's position
                ' among the arguments, and a later member with the same index replaces the earlier
                ' one.
                Dim match As Match = Regex.Match(If(name, ""), "^(.*)_(\d+)$")
                If match.Success Then
                    index = Integer.Parse(match.Groups(2).Value)
                    name = match.Groups(1).Value
                End If
                _items(index) = m
                _names(index) = name
            Next
            Dim form As Object = FindOwner()
            If form IsNot Nothing Then BindTo(form)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As T
            Get
                Dim m As T = Nothing
                If Not _items.TryGetValue(Index, m) Then
                    ' VB6 raises trappable error 340 for a missing element; this stub throws
                    ' IndexOutOfRangeException instead, which Err.Number reports as 9.
                    Throw New IndexOutOfRangeException("Control array element '" & Index & "' doesn't exist")
                End If
                Return m
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public ReadOnly Property UBound As Integer
            Get
                Return If(_items.Count = 0, -1, _items.Keys.Max())
            End Get
        End Property

        Public ReadOnly Property LBound As Integer
            Get
                Return If(_items.Count = 0, 0, _items.Keys.Min())
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return _items.Values.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Private Shared Function MemberName(ByVal m As Object) As String
            Dim c = TryCast(m, Control)
            If c IsNot Nothing Then Return c.Name
            Dim ti = TryCast(m, ToolStripItem)
            If ti IsNot Nothing Then Return ti.Name
            Dim pi As PropertyInfo = m.GetType().GetProperty("Name", GetType(String))
            If pi IsNot Nothing Then Return CStr(pi.GetValue(m, Nothing))
            Return ""
        End Function

        ' The form of the first member that is already sited (controls by their parents, menus
        ' by their owner strip); otherwise the form binds the array when its designer code ends.
        Private Function FindOwner() As Object
            For Each m As T In _items.Values
                Dim c = TryCast(m, Control)
                If c IsNot Nothing Then
                    Dim f As Form = c.FindForm()
                    If f IsNot Nothing Then Return f
                End If
                Dim ti = TryCast(m, ToolStripItem)
                Do While ti IsNot Nothing
                    If ti.Owner IsNot Nothing AndAlso Not TypeOf ti.Owner Is ToolStripDropDown Then
                        Dim f As Form = ti.Owner.FindForm()
                        If f IsNot Nothing Then Return f
                        Exit Do
                    End If
                    ti = ti.OwnerItem
                Loop
            Next
            Return Nothing
        End Function

        ' Joins each member event X to the owner's method <array>_X whose first parameter is Index.
        Private Sub BindTo(ByVal owner As Object) Implements IVB6ControlArrayBinding.BindTo
            If _owner IsNot Nothing Then Return
            _owner = owner
            Dim handlers As Dictionary(Of String, MethodInfo) = IndexHandlersOf(owner.GetType())
            If handlers.Count = 0 Then Return
            For Each pair In _items
                Dim member As Object = pair.Value
                For Each ev As EventInfo In EventsOf(member.GetType())
                    Dim handler As MethodInfo = Nothing
                    If Not handlers.TryGetValue(_names(pair.Key) & "_" & ev.Name, handler) Then Continue For
                    Dim route As New IndexRoute(owner, handler, pair.Key)
                    ev.AddEventHandler(member, route.MakeDelegate(ev.EventHandlerType))
                Next
            Next
        End Sub

        ' One event per name: the declaration nearest the member's own type (a VB6-style event
        ' that shadows a WinForms one wins).
        Private Shared Function EventsOf(ByVal t As Type) As List(Of EventInfo)
            Dim result As New List(Of EventInfo)
            Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Do While t IsNot Nothing
                For Each ev As EventInfo In t.GetEvents(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
                    If seen.Add(ev.Name) Then result.Add(ev)
                Next
                t = t.BaseType
            Loop
            Return result
        End Function

        ' The owner's methods whose first parameter is Index, by name (the derived class first).
        Private Shared Function IndexHandlersOf(ByVal t As Type) As Dictionary(Of String, MethodInfo)
            Dim result As New Dictionary(Of String, MethodInfo)(StringComparer.OrdinalIgnoreCase)
            Do While t IsNot Nothing AndAlso t IsNot GetType(Form)
                For Each mi As MethodInfo In t.GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    If result.ContainsKey(mi.Name) OrElse mi.Name.IndexOf("_"c) < 0 Then Continue For
                    Dim ps As ParameterInfo() = mi.GetParameters()
                    If ps.Length > 0 AndAlso String.Equals(ps(0).Name, "Index", StringComparison.OrdinalIgnoreCase) Then result(mi.Name) = mi
                Next
                t = t.BaseType
            Loop
            Return result
        End Function

        ' Calls handler(Index, event arguments...) and copies ByRef results back to the event.
        Private NotInheritable Class IndexRoute
            Private ReadOnly _target As Object
            Private ReadOnly _handler As MethodInfo
            Private ReadOnly _index As Integer

            Public Sub New(ByVal target As Object, ByVal handler As MethodInfo, ByVal index As Integer)
                _target = target
                _handler = handler
                _index = index
            End Sub

            Public Function MakeDelegate(ByVal delegateType As Type) As [Delegate]
                Dim invoke As MethodInfo = delegateType.GetMethod("Invoke")
                Dim ps As ParameterInfo() = invoke.GetParameters()
                Dim params As New List(Of ParameterExpression)
                For Each p As ParameterInfo In ps
                    params.Add(Expression.Parameter(p.ParameterType, p.Name))
                Next
                Dim args As ParameterExpression = Expression.Variable(GetType(Object()), "args")
                Dim body As New List(Of Expression)
                body.Add(Expression.Assign(args, Expression.NewArrayInit(GetType(Object), params.Select(Function(p) CType(Expression.Convert(p, GetType(Object)), Expression)))))
                body.Add(Expression.Call(Expression.Constant(Me), GetType(IndexRoute).GetMethod("Dispatch"), args))
                For i As Integer = 0 To params.Count - 1
                    If params(i).IsByRef Then
                        body.Add(Expression.Assign(params(i), Expression.Convert(Expression.ArrayIndex(args, Expression.Constant(i)), params(i).Type)))
                    End If
                Next
                If invoke.ReturnType IsNot GetType(Void) Then body.Add(Expression.Default(invoke.ReturnType))
                Return Expression.Lambda(delegateType, Expression.Block(invoke.ReturnType, {args}, body), params).Compile()
            End Function

            ''' <summary>
            ''' VB6 refuses to compile a handler whose parameters do not match the event; this stub
            ''' accepts any handler whose first parameter is Index, converts each argument with
            ''' Convert.ChangeType, gives a value type its default when the argument is missing or
            ''' Nothing, and drops event arguments beyond the handler's parameters.
            ''' </summary>
            Public Sub Dispatch(ByVal eventArgs As Object())
                Dim ps As ParameterInfo() = _handler.GetParameters()
                Dim callArgs(ps.Length - 1) As Object
                callArgs(0) = Convert.ChangeType(_index, ElementOf(ps(0).ParameterType))
                ' The handler's parameters after Index take the event's own arguments in order.
                For i As Integer = 1 To ps.Length - 1
                    Dim t As Type = ElementOf(ps(i).ParameterType)
                    If i - 1 < eventArgs.Length AndAlso eventArgs(i - 1) IsNot Nothing Then
                        callArgs(i) = If(t.IsInstanceOfType(eventArgs(i - 1)), eventArgs(i - 1), Convert.ChangeType(eventArgs(i - 1), t))
                    ElseIf t.IsValueType Then
                        callArgs(i) = Activator.CreateInstance(t)
                    End If
                Next
                Try
                    _handler.Invoke(_target, callArgs)
                Catch ex As TargetInvocationException When ex.InnerException IsNot Nothing
                    Throw ex.InnerException
                End Try
                For i As Integer = 1 To ps.Length - 1
                    If ps(i).ParameterType.IsByRef AndAlso i - 1 < eventArgs.Length AndAlso eventArgs(i - 1) IsNot Nothing Then
                        Dim t As Type = eventArgs(i - 1).GetType()
                        eventArgs(i - 1) = If(callArgs(i) Is Nothing OrElse t.IsInstanceOfType(callArgs(i)), callArgs(i), Convert.ChangeType(callArgs(i), t))
                    End If
                Next
            End Sub

            Private Shared Function ElementOf(ByVal t As Type) As Type
                Return If(t.IsByRef, t.GetElementType(), t)
            End Function
        End Class

    End Class

End Namespace

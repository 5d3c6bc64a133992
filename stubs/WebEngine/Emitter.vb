''' <summary>
''' Part of the stand-in browser engine (see Engine.vb). Visual Basic cannot implement IWebBrowser
''' (its CreateNewWindow event returns a value), so this step, run under Mono at build time, emits
''' the assembly "mono-webkit" that Mono's engine slot loads: Mono.WebKit.WebBrowser derives from
''' Engine and implements IWebBrowser and INavigation, Mono.WebKit.Node derives from PageNode and
''' implements IDocument and IElement. Each interface method calls the base class's public member
''' of the same name and signature; an event the base lacks ignores its handlers; anything else
''' throws NotSupportedException.
''' </summary>
Module Emitter
    Function Main(ByVal args() As String) As Integer
        Dim name As New AssemblyName("mono-webkit")
        Dim assembly As AssemblyBuilder = AppDomain.CurrentDomain.DefineDynamicAssembly(name, AssemblyBuilderAccess.Save, args(0))
        Dim target As ModuleBuilder = assembly.DefineDynamicModule("mono-webkit", "mono-webkit.dll")
        Derive(target, "Mono.WebKit.WebBrowser", GetType(Engine), {GetType(IWebBrowser), GetType(INavigation)})
        Derive(target, "Mono.WebKit.Node", GetType(PageNode), {GetType(IDocument), GetType(IElement)})
        assembly.Save("mono-webkit.dll")
        Return 0
    End Function

    Private Sub Derive(ByVal target As ModuleBuilder, ByVal name As String, ByVal base As Type, ByVal interfaces() As Type)
        Dim builder As TypeBuilder = target.DefineType(name, TypeAttributes.Public Or TypeAttributes.Class, base, interfaces)
        builder.DefineDefaultConstructor(MethodAttributes.Public)
        Dim all As IEnumerable(Of Type) = interfaces.Concat(interfaces.SelectMany(Function(i) i.GetInterfaces())).Distinct()
        For Each contract As Type In all
            For Each method As MethodInfo In contract.GetMethods()
                Dim parameters() As Type = method.GetParameters().Select(Function(p) p.ParameterType).ToArray()
                Dim body As MethodBuilder = builder.DefineMethod(contract.FullName & "." & method.Name, _
                    MethodAttributes.Private Or MethodAttributes.Virtual Or MethodAttributes.Final Or MethodAttributes.HideBySig Or MethodAttributes.NewSlot, _
                    method.ReturnType, parameters)
                Dim il As ILGenerator = body.GetILGenerator()
                Dim own As MethodInfo = base.GetMethod(method.Name, BindingFlags.Public Or BindingFlags.Instance, Nothing, parameters, Nothing)
                If own IsNot Nothing AndAlso own.ReturnType Is method.ReturnType Then
                    il.Emit(OpCodes.Ldarg_0)
                    For i As Integer = 1 To parameters.Length
                        il.Emit(OpCodes.Ldarg, i)
                    Next
                    il.Emit(OpCodes.Callvirt, own)
                ElseIf method.Name.StartsWith("add_") OrElse method.Name.StartsWith("remove_") Then
                Else
                    il.Emit(OpCodes.Ldstr, contract.Name & "." & method.Name)
                    il.Emit(OpCodes.Newobj, GetType(NotSupportedException).GetConstructor({GetType(String)}))
                    il.Emit(OpCodes.Throw)
                End If
                il.Emit(OpCodes.Ret)
                builder.DefineMethodOverride(body, method)
            Next
        Next
        builder.CreateType()
    End Sub
End Module

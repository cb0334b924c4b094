' The program's CreateObject: there is no COM, so a ProgId names a class of the program or of a stand-in beside it.
Public Module JS_CreateObject
    Private ReadOnly Found As New Dictionary(Of String, Type)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Makes the class whose ProgId attribute or full name fits, from the assemblies in the program's folder;
    ''' fails as CreateObject does when none fits.</summary>
    Public Function CreateObject(ProgId As String) As Object
        Dim t As Type = Nothing
        If Not Found.TryGetValue(ProgId, t) Then
            For Each asm In ProgramAssemblies()
                Dim types As Type()
                Try
                    types = asm.GetTypes()
                Catch ex As Reflection.ReflectionTypeLoadException
                    types = ex.Types.Where(Function(x) x IsNot Nothing).ToArray()
                End Try
                t = types.FirstOrDefault(Function(x) x.IsClass AndAlso Not x.IsAbstract AndAlso
                    (String.Equals(x.FullName, ProgId, StringComparison.OrdinalIgnoreCase) OrElse
                     String.Equals(TryCast(Attribute.GetCustomAttribute(x, GetType(Runtime.InteropServices.ProgIdAttribute), False), Runtime.InteropServices.ProgIdAttribute)?.Value, ProgId, StringComparison.OrdinalIgnoreCase)))
                If t IsNot Nothing Then Exit For
            Next
            If t Is Nothing Then Err.Raise(429, "CreateObject", "Cannot create ActiveX component.")
            Found(ProgId) = t
        End If
        Return Activator.CreateInstance(t)
    End Function

    ''' <summary>The loaded assemblies of the program's folder, then the others there.</summary>
    Private Iterator Function ProgramAssemblies() As IEnumerable(Of Reflection.Assembly)
        Dim folder = IO.Path.GetFullPath(AppDomain.CurrentDomain.BaseDirectory).TrimEnd(IO.Path.DirectorySeparatorChar)
        Dim loaded = AppDomain.CurrentDomain.GetAssemblies().Where(Function(a) Not a.IsDynamic AndAlso a.Location <> "" AndAlso
            String.Equals(IO.Path.GetDirectoryName(a.Location), folder, StringComparison.OrdinalIgnoreCase)).ToList()
        For Each a In loaded
            Yield a
        Next
        For Each file In IO.Directory.GetFiles(folder, "*.dll").Except(loaded.Select(Function(a) a.Location), StringComparer.OrdinalIgnoreCase)
            Dim a As Reflection.Assembly = Nothing
            Try
                a = Reflection.Assembly.LoadFrom(file)
            Catch
            End Try
            If a IsNot Nothing Then Yield a
        Next
    End Function
End Module

' Builds a set of Visual Basic projects whose references form a cycle by driving the Roslyn
' compiler directly instead of MSBuild. Main reads each part from its .vbproj layered over
' Directory.Build.props, restores packages to find reference assemblies, parses sources and
' compiles resources, then compiles all parts in three rounds so each final compilation sees the
' others. Diagnose gathers errors, and Report prints them or has Emit write the assemblies. With
' --prune, Main repeats compilation, dropping failing files from the named parts until they
' compile or nothing more can be dropped, and WriteRemoved records the result. Root, RefDir and
' the package sets are filled by FindRoot and Restore before anything reads them, so the order of
' calls in Main matters.
Imports System.IO
Imports System.Text.Json
Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.Emit
Imports Microsoft.CodeAnalysis.VisualBasic

''' <summary>
''' Builds every part of the program. The parts use each other in a cycle, which MSBuild can't
''' build: each part is compiled against the others' compilations (a declaration-only copy of each
''' part stands for it, so that the cycle closes) and written as its own assembly.
''' Usage: Build [--all] [--prune PART...] [--part PART...] [--out DIR]
'''   --all    compile every file, whatever its project removes; print errors by part and by name
'''   --prune  rewrite the named parts' Compile Remove lists with the files that don't compile now
'''   --part   print every error of the named parts only (with --all too)
''' </summary>
Module Program

    ''' <summary>
    ''' One project. LoadParts fills its settings and item lists, Parse and LoadResources fill
    ''' Trees, Options and Resources, and Compile sets Final.
    ''' </summary>
    Class Part
        Public Name As String
        Public ProjectFile As String
        Public Dir As String
        Public RootNamespace As String = ""
        Public AssemblyName As String
        Public OutputType As String = "Library"
        ''' <summary>
        ''' Later elements overwrite earlier ones, so a project's own properties override the shared
        ''' props file.
        ''' </summary>
        Public Props As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public ImportList As New List(Of String)
        Public References As New List(Of String)
        Public Packages As New List(Of String)
        Public Content As New List(Of String)
        ''' <summary>
        ''' Paths relative to Dir with forward slashes, the same form Rel produces, so lookups match
        ''' whatever separators the project used.
        ''' </summary>
        Public Removed As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Public Trees As New List(Of SyntaxTree)
        Public Resources As New List(Of ResourceDescription)
        Public Options As VisualBasicCompilationOptions
        Public Final As VisualBasicCompilation
    End Class

    Private Root As String
    Private RefDir As String
    ''' <summary>
    ''' Full paths of package assemblies; the sets merge duplicates seen across projects and
    ''' targets. Compile paths become references and runtime paths are copied beside the output.
    ''' </summary>
    Private ReadOnly PackageCompile As New HashSet(Of String)
    Private ReadOnly PackageRuntime As New HashSet(Of String)

    Function Main(args As String()) As Integer
        Dim allFiles = args.Contains("--all")
        Dim prune = ArgList(args, "--prune")
        Dim only = ArgList(args, "--part")
        Root = FindRoot()
        Dim outDir = Path.GetFullPath(If(ArgValue(args, "--out"), Path.Combine(Root, "out")))
        Dim parts = LoadParts()
        Restore(parts)
        For Each p In parts
            ' A pruned part starts again from all of its files, so files that compile now come
            ' back in.
            If p.Removed.Count > 0 AndAlso prune.Contains(p.Name) Then p.Removed.Clear()
            Parse(p, allFiles)
            LoadResources(p)
        Next
        ' Built once: these references don't depend on Trees, so every round of the loop reuses
        ' them.
        Dim frameworkRefs = FrameworkReferences(parts)
        ' Every round recompiles all parts, since dropping a file from one part changes what the
        ' others can bind to.
        Do
            Compile(parts, frameworkRefs)
            Dim errors = Diagnose(parts)
            If prune.Count = 0 Then Return Report(parts, errors, allFiles, only, outDir, frameworkRefs)
            Dim failing = errors.Where(Function(e) prune.Contains(e.Key.Name)).ToList()
            ' All is true on an empty list, so prune names that match no part end the loop at
            ' once.
            If failing.All(Function(e) e.Value.Count = 0) Then
                For Each p In parts.Where(Function(x) prune.Contains(x.Name))
                    WriteRemoved(p)
                Next
                Return Report(parts, errors, False, only, outDir, frameworkRefs)
            End If
            Dim before = failing.Sum(Function(e) e.Key.Removed.Count)
            For Each e In failing
                ' Diagnostics without a source tree give Nothing and are skipped, so such errors
                ' can never be removed by pruning.
                For Each file In e.Value.Select(Function(d) d.Location.SourceTree?.FilePath).Where(Function(f) f IsNot Nothing).Distinct()
                    e.Key.Removed.Add(Rel(e.Key, file))
                    ' The tree is dropped directly because Parse isn't run again; the next Compile
                    ' simply leaves the file out.
                    e.Key.Trees.RemoveAll(Function(t) t.FilePath = file)
                Next
                Console.WriteLine($"{e.Key.Name}: {e.Key.Removed.Count} files out")
            Next
            ' No new file came out, so pruning can't get further; the remaining errors are
            ' reported and the project files are left as they are.
            If failing.Sum(Function(e) e.Key.Removed.Count) = before Then Return Report(parts, errors, False, only, outDir, frameworkRefs)
        Loop
    End Function

    ''' <summary>
    ''' Takes the tokens after the first occurrence of the flag up to the next "--" token: "--prune
    ''' A B --out x" gives {A, B}.
    ''' </summary>
    Private Function ArgList(args As String(), name As String) As HashSet(Of String)
        Dim result As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim i = Array.IndexOf(args, name)
        If i < 0 Then Return result
        For j = i + 1 To args.Length - 1
            If args(j).StartsWith("--") Then Exit For
            result.Add(args(j))
        Next
        Return result
    End Function

    Private Function ArgValue(args As String(), name As String) As String
        Dim i = Array.IndexOf(args, name)
        ' Nothing when the flag is absent or is the last argument.
        Return If(i >= 0 AndAlso i + 1 < args.Length, args(i + 1), Nothing)
    End Function

    Private Function FindRoot() As String
        Dim d = Directory.GetCurrentDirectory()
        ' Climbs one directory at a time; GetDirectoryName returns Nothing above the filesystem
        ' root, which ends the search with an error.
        Do Until File.Exists(Path.Combine(d, "Directory.Build.props")) AndAlso Directory.Exists(Path.Combine(d, "002_WelvotroLibs"))
            d = Path.GetDirectoryName(d)
            If d Is Nothing Then Throw New Exception("Run inside the project's checkout.")
        Loop
        Return d
    End Function

    ''' <summary>The stand-ins of stubs/ and every part's project, each with the shared settings.</summary>
    Private Function LoadParts() As List(Of Part)
        ' Loaded first, so each project's own settings override it.
        Dim common = XDocument.Load(Path.Combine(Root, "Directory.Build.props"))
        ' Projects under stubs come first in the list, then the numbered folders in name order;
        ' Restore depends on which part ends up last.
        Dim projects = Directory.GetFiles(Path.Combine(Root, "stubs"), "*.vbproj", SearchOption.AllDirectories).ToList()
        For Each d In Directory.GetDirectories(Root).Where(Function(x) Regex.IsMatch(Path.GetFileName(x), "^\d{3}_")).OrderBy(Function(x) x)
            If Directory.Exists(Path.Combine(d, "src")) Then projects.AddRange(Directory.GetFiles(Path.Combine(d, "src"), "*.vbproj"))
        Next
        Dim parts As New List(Of Part)
        For Each proj In projects
            Dim p As New Part With {.ProjectFile = proj, .Dir = Path.GetDirectoryName(proj)}
            For Each doc In {common, XDocument.Load(proj)}
                ' Only direct children of a PropertyGroup count as properties.
                For Each el In doc.Descendants().Where(Function(x) x.Parent IsNot Nothing AndAlso x.Parent.Name.LocalName = "PropertyGroup")
                    p.Props(el.Name.LocalName) = el.Value.Trim()
                Next
                For Each el In doc.Descendants()
                    Dim inc = el.Attribute("Include")?.Value
                    Select Case el.Name.LocalName
                        Case "Import" : If inc IsNot Nothing Then p.ImportList.Add(inc)
                        Case "Content" : p.Content.Add(inc)
                        Case "Reference" : p.References.Add(inc)
                        Case "PackageReference" : p.Packages.Add(inc)
                        Case "Compile"
                            Dim removed = el.Attribute("Remove")?.Value
                            ' Backslashes become slashes so the entry matches the output of Rel.
                            If removed IsNot Nothing Then p.Removed.Add(removed.Replace("\", "/"))
                    End Select
                Next
            Next
            p.RootNamespace = If(p.Props.GetValueOrDefault("RootNamespace"), "")
            p.AssemblyName = If(p.Props.GetValueOrDefault("AssemblyName"), Path.GetFileNameWithoutExtension(proj))
            p.OutputType = If(p.Props.GetValueOrDefault("OutputType"), "Library")
            ' Numbered parts are named by the last dot-separated segment of the assembly name, for
            ' example "A.B.QC" gives "QC"; stub parts keep the whole assembly name.
            p.Name = If(p.Dir.StartsWith(Path.Combine(Root, "stubs")), p.AssemblyName, Regex.Match(p.AssemblyName, "[^.]+$").Value)
            parts.Add(p)
        Next
        Return parts
    End Function

    Private Function Rel(p As Part, file As String) As String
        ' Example: Dir C:\r\x and file C:\r\x\src\a.vb give "src/a.vb".
        Return Path.GetRelativePath(p.Dir, file).Replace("\", "/")
    End Function

    ''' <summary>Restores the projects that name packages, and collects the packages' assemblies.</summary>
    Private Sub Restore(parts As List(Of Part))
        For Each p In parts
            Dim assets = Path.Combine(p.Dir, "obj", "project.assets.json")
            ' The last part is always processed even without packages, so at least one assets file
            ' is read when looking for the reference-assembly package.
            Dim needed = p.Packages.Count > 0 OrElse p Is parts.Last()
            If Not needed Then Continue For
            ' Restore runs only when the assets file is missing or older than the project file.
            If Not File.Exists(assets) OrElse File.GetLastWriteTimeUtc(assets) < File.GetLastWriteTimeUtc(p.ProjectFile) Then
                Dim psi As New ProcessStartInfo("dotnet", $"restore ""{p.ProjectFile}"" -v q") With {.UseShellExecute = False}
                Using proc = Process.Start(psi)
                    proc.WaitForExit()
                    If proc.ExitCode <> 0 Then Throw New Exception("restore failed: " & p.ProjectFile)
                End Using
            End If
            Using doc = JsonDocument.Parse(File.ReadAllText(assets))
                ' Only the first package folder is used to resolve package paths.
                Dim folder = doc.RootElement.GetProperty("packageFolders").EnumerateObject().First().Name
                Dim libs = doc.RootElement.GetProperty("libraries")
                For Each target In doc.RootElement.GetProperty("targets").EnumerateObject()
                    For Each pkg In target.Value.EnumerateObject()
                        Dim pkgDir = Path.Combine(folder, libs.GetProperty(pkg.Name).GetProperty("path").GetString())
                        If pkg.Name.StartsWith("Microsoft.NETFramework.ReferenceAssemblies.net48/", StringComparison.OrdinalIgnoreCase) Then
                            RefDir = Path.Combine(pkgDir, "build", ".NETFramework", "v4.8")
                        End If
                        For Each section In {"compile", "runtime"}
                            Dim items As JsonElement
                            If Not pkg.Value.TryGetProperty(section, items) Then Continue For
                            For Each item In items.EnumerateObject()
                                ' Entries ending in "_._" mark a package that contributes no
                                ' assembly for that target.
                                If item.Name.EndsWith("_._") Then Continue For
                                Dim full = Path.Combine(pkgDir, item.Name)
                                If section = "compile" Then PackageCompile.Add(full) Else PackageRuntime.Add(full)
                            Next
                        Next
                    Next
                Next
            End Using
        Next
        ' Every framework reference is resolved from this folder, so nothing can compile without
        ' it.
        If RefDir Is Nothing Then Throw New Exception("Microsoft.NETFramework.ReferenceAssemblies.net48 was not restored.")
    End Sub

    Private Function FrameworkReferences(parts As List(Of Part)) As List(Of MetadataReference)
        Dim names = parts.SelectMany(Function(p) p.References).Distinct(StringComparer.OrdinalIgnoreCase)
        ' Reference names with no matching .dll in the reference folder are dropped without a
        ' message.
        Dim files = names.Select(Function(n) Path.Combine(RefDir, n & ".dll")).Where(AddressOf File.Exists).ToList()
        files.Add(Path.Combine(RefDir, "mscorlib.dll"))
        files.AddRange(Directory.GetFiles(Path.Combine(RefDir, "Facades"), "*.dll"))
        files.AddRange(PackageCompile)
        Return files.Distinct().Select(Function(f) CType(MetadataReference.CreateFromFile(f), MetadataReference)).ToList()
    End Function

    Private Sub Parse(p As Part, allFiles As Boolean)
        ' Both Exe and WinExe end in "Exe", so either becomes a Windows application.
        Dim exe = p.OutputType.EndsWith("Exe", StringComparison.OrdinalIgnoreCase)
        ' Defines the symbols that #If blocks test during a Release AnyCPU build; _MyType falls
        ' back to "Windows" when the project sets no MyType.
        Dim symbols As New Dictionary(Of String, Object) From {
            {"CONFIG", "Release"}, {"TRACE", True}, {"PLATFORM", "AnyCPU"},
            {"TARGET", If(exe, "winexe", "library")}, {"_MyType", If(p.Props.GetValueOrDefault("MyType"), "Windows")}}
        Dim parseOptions = VisualBasicParseOptions.Default.WithLanguageVersion(LanguageVersion.Latest).WithPreprocessorSymbols(symbols)
        For Each file In Directory.GetFiles(p.Dir, "*.*", SearchOption.AllDirectories)
            If Not file.EndsWith(".vb", StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim r = Rel(p, file)
            ' Only the part's own top-level obj and bin folders are skipped.
            If r.StartsWith("obj/") OrElse r.StartsWith("bin/") Then Continue For
            If Not allFiles AndAlso p.Removed.Contains(r) Then Continue For
            ' The full path is stored on the tree; Main and Report use it to map diagnostics back
            ' to files.
            p.Trees.Add(VisualBasicSyntaxTree.ParseText(IO.File.ReadAllText(file), parseOptions, file, System.Text.Encoding.UTF8))
        Next
        ' The string tests are case-sensitive: Strict is On only for exactly "On", and Infer and
        ' Explicit stay on unless set to exactly "Off".
        p.Options = New VisualBasicCompilationOptions(
            If(exe, OutputKind.WindowsApplication, OutputKind.DynamicallyLinkedLibrary),
            rootNamespace:=p.RootNamespace,
            globalImports:=p.ImportList.Distinct().Select(Function(i) GlobalImport.Parse(i)),
            optionStrict:=If(p.Props.GetValueOrDefault("OptionStrict") = "On", OptionStrict.On, OptionStrict.Off),
            optionInfer:=p.Props.GetValueOrDefault("OptionInfer") <> "Off",
            optionExplicit:=p.Props.GetValueOrDefault("OptionExplicit") <> "Off",
            optionCompareText:=p.Props.GetValueOrDefault("OptionCompare") = "Text",
            parseOptions:=parseOptions,
            optimizationLevel:=OptimizationLevel.Release,
            concurrentBuild:=True)
    End Sub

    ''' <summary>
    ''' Each .resx of the part, compiled by resgen and named RootNamespace.FileName.resources: a
    ''' form's .resx takes its class's name.
    ''' </summary>
    Private Sub LoadResources(p As Part)
        Dim objDir = Path.Combine(p.Dir, "obj", "resources")
        Directory.CreateDirectory(objDir)
        Dim pending As New List(Of String)
        Dim own As New Dictionary(Of String, List(Of XElement))
        For Each resx In Directory.GetFiles(p.Dir, "*.resx", SearchOption.AllDirectories)
            Dim name = ManifestName(p, resx)
            Dim output = Path.Combine(objDir, name)
            ' The timestamp test skips up-to-date outputs, but the resource is still added to the
            ' part below.
            If Not File.Exists(output) OrElse File.GetLastWriteTimeUtc(output) < File.GetLastWriteTimeUtc(resx) Then
                ' Values of the program's own types (a blank image list) are written here, not by resgen.
                Dim doc = XDocument.Load(resx)
                ' Picks data elements whose comment begins with the prefix tested here; resgen
                ' can't resolve these types, so they are handled after it runs.
                Dim programs = doc.Root.Elements("data").Where(Function(d) If(CStr(d.Element("comment")), "").StartsWith("Welvotro.")).ToList()
                Dim source = resx
                If programs.Count > 0 Then
                    programs.ForEach(Sub(d) d.Remove())
                    ' resgen then compiles a stripped copy saved next to the output, and the
                    ' original .resx stays untouched.
                    source = output & ".resx"
                    doc.Save(source)
                    own(output) = programs
                End If
                pending.Add($"""{source}"",""{output}""")
            End If
            ' The stream opens only when Emit reads the resource, so the output file must exist by
            ' then; True makes it public.
            p.Resources.Add(New ResourceDescription(name, Function() File.OpenRead(output), True))
        Next
        If pending.Count = 0 Then Return
        ' Compiles every stale .resx of the part in one run; standard output is drained before
        ' WaitForExit so a full pipe can't stall resgen.
        Dim psi As New ProcessStartInfo("resgen", "/compile " & String.Join(" ", pending)) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using proc = Process.Start(psi)
            proc.StandardOutput.ReadToEnd()
            proc.WaitForExit()
            If proc.ExitCode <> 0 Then Throw New Exception("resgen failed in " & p.Name)
        End Using
        ' Must follow resgen, because AddOwnValues reads the .resources file that resgen has just
        ' written.
        For Each entry In own
            AddOwnValues(entry.Key, entry.Value)
        Next
    End Sub

    ''' <summary>
    ''' Adds to a .resources file each value that a class of the program makes (the data's comment:
    ''' "Class, Assembly") from the one Integer field Count that the .resx gives, written in the
    ''' binary form the .NET Framework's formatter reads such an object from, as the data's type.
    ''' </summary>
    Private Sub AddOwnValues(output As String, values As List(Of XElement))
        Dim entries As New List(Of (Name As String, Type As String, Data As Byte()))
        ' Existing entries are read back raw with their type names, so rewriting the file keeps
        ' them unchanged. The reader is closed before the same path is written again.
        Using reader As New Resources.ResourceReader(output)
            Dim e = reader.GetEnumerator()
            While e.MoveNext()
                Dim typeName As String = Nothing, data As Byte() = Nothing
                reader.GetResourceData(CStr(e.Key), typeName, data)
                entries.Add((CStr(e.Key), typeName, data))
            End While
        End Using
        For Each d In values
            ' "Class, Assembly" splits into class and assembly; any later comma-separated parts
            ' are ignored.
            Dim parts = CStr(d.Element("comment")).Split(","c).Select(Function(x) x.Trim()).ToArray()
            Dim assembly = parts(1) & ", Version=0.0.0.0, Culture=neutral, PublicKeyToken=null"
            Using ms As New MemoryStream(), w As New BinaryWriter(ms)
                ' The records follow the formatter's fixed layout, so their order and the widths
                ' BinaryWriter uses (four-byte Integers, length-prefixed strings) must stay as
                ' they are. CInt fails if the value isn't an integer.
                w.Write(CByte(0)) : w.Write(1) : w.Write(-1) : w.Write(1) : w.Write(0)
                w.Write(CByte(12)) : w.Write(2) : w.Write(assembly)
                w.Write(CByte(5)) : w.Write(1) : w.Write(parts(0)) : w.Write(1) : w.Write("Count")
                w.Write(CByte(0)) : w.Write(CByte(8)) : w.Write(2) : w.Write(CInt(CStr(d.Element("value"))))
                w.Write(CByte(11))
                entries.Add((CStr(d.Attribute("name")), CStr(d.Attribute("type")), ms.ToArray()))
            End Using
        Next
        ' ResourceWriter rewrites the whole file: the old entries first, then the added ones.
        Using writer As New Resources.ResourceWriter(output)
            For Each x In entries
                writer.AddResourceData(x.Name, x.Type, x.Data)
            Next
        End Using
    End Sub

    Private Function ManifestName(p As Part, resx As String) As String
        ' RootNamespace "App" and Form1.resx give "App.Form1.resources"; an empty RootNamespace
        ' gives "Form1.resources". Subfolders don't appear in the name.
        Return If(p.RootNamespace = "", "", p.RootNamespace & ".") & Path.GetFileNameWithoutExtension(resx) & ".resources"
    End Function

    ''' <summary>
    ''' A declaration copy of every part, a second that references the first ones, and the part
    ''' itself against the second ones: references back to a part resolve to that part.
    ''' </summary>
    Private Sub Compile(parts As List(Of Part), frameworkRefs As List(Of MetadataReference))
        ' Round one compiles each part alone; its references to other parts don't resolve, but its
        ' declarations still yield metadata.
        Dim baseRefs = parts.Select(Function(p) VisualBasicCompilation.Create(p.AssemblyName, p.Trees, frameworkRefs, p.Options).ToMetadataReference()).ToList()
        ' Round two gives each part every other part's round-one metadata; j <> i keeps a part
        ' from referencing its own assembly name.
        Dim midRefs = parts.Select(Function(p, i) VisualBasicCompilation.Create(p.AssemblyName, p.Trees,
            frameworkRefs.Concat(baseRefs.Where(Function(r, j) j <> i)), p.Options).ToMetadataReference()).ToList()
        For i = 0 To parts.Count - 1
            ' Copied so the deferred Where sees this iteration's index and not a later value of i.
            Dim k = i
            parts(i).Final = VisualBasicCompilation.Create(parts(i).AssemblyName, parts(i).Trees,
                frameworkRefs.Concat(midRefs.Where(Function(r, j) j <> k)), parts(i).Options)
        Next
    End Sub

    Private Function Diagnose(parts As List(Of Part)) As Dictionary(Of Part, List(Of Diagnostic))
        Dim result As New Concurrent.ConcurrentDictionary(Of Part, List(Of Diagnostic))
        ' GetDiagnostics forces full binding, the slow step, so parts run in parallel; each task
        ' writes only its own key.
        Parallel.ForEach(parts, Sub(p) result(p) = p.Final.GetDiagnostics().Where(Function(d) d.Severity = DiagnosticSeverity.Error).ToList())
        ' Rebuilt in the order of parts so that reporting order is stable.
        Return parts.ToDictionary(Function(p) p, Function(p) result(p))
    End Function

    Private Function Report(parts As List(Of Part), errors As Dictionary(Of Part, List(Of Diagnostic)), allFiles As Boolean,
                            only As HashSet(Of String), outDir As String, frameworkRefs As List(Of MetadataReference)) As Integer
        Dim total = 0
        For Each p In parts
            Dim list = errors(p)
            ' The total counts every part, even those that --part hides.
            total += list.Count
            If only.Count > 0 AndAlso Not only.Contains(p.Name) Then Continue For
            If list.Count = 0 Then Continue For
            Console.WriteLine($"== {p.Name}: {list.Count} errors in {list.Select(Function(d) d.Location.SourceTree?.FilePath).Distinct().Count()} files")
            ' With --all and no --part, only one summary line per part is printed.
            If allFiles AndAlso only.Count = 0 Then Continue For
            ' Prints at most 200 errors per part unless --part asks for all of them.
            For Each d In list.Take(If(only.Count > 0, list.Count, 200))
                Dim pos = d.Location.GetLineSpan()
                ' A diagnostic without a path prints relative to the part's own folder, as ".".
                Console.WriteLine($"{Rel(p, If(pos.Path, p.Dir))}({pos.StartLinePosition.Line + 1}): {d.Id}: {d.GetMessage()}")
            Next
        Next
        If allFiles Then
            Console.WriteLine("== missing names: count, name, parts")
            ' Takes the first quoted name and, when present, the type in "is not a member of":
            ' "'Foo' is not a member of 'Bar'." counts as "Bar.Foo". Groups are sorted by how
            ' often they occur.
            Dim names = From p In parts, d In errors(p)
                        Where only.Count = 0 OrElse only.Contains(p.Name)
                        Let m = Regex.Match(d.GetMessage(), "'([^']+)'(?: is not a member of '([^']+)')?")
                        Where m.Success
                        Group By key = If(m.Groups(2).Success, m.Groups(2).Value & "." & m.Groups(1).Value, m.Groups(1).Value) Into g = Group
                        Order By g.Count() Descending
            For Each n In names
                Console.WriteLine($"{n.g.Count(),6} {n.key}  [{String.Join(" ", n.g.Select(Function(x) x.p.Name).Distinct())}]")
            Next
        End If
        Console.WriteLine($"{total} errors")
        ' Nothing is written when there are errors or under --all; --all with no errors still
        ' returns 0.
        If total > 0 OrElse allFiles Then Return If(total > 0, 1, 0)
        Emit(parts, outDir)
        Return 0
    End Function

    Private Sub Emit(parts As List(Of Part), outDir As String)
        Directory.CreateDirectory(outDir)
        ' A failure in any part is raised by Parallel.ForEach as an AggregateException after the
        ' other tasks finish.
        Parallel.ForEach(parts, Sub(p)
                                    Dim ext = If(p.Final.Options.OutputKind = OutputKind.DynamicallyLinkedLibrary, ".dll", ".exe")
                                    Using stream = File.Create(Path.Combine(outDir, p.AssemblyName & ext))
                                        Dim result = p.Final.Emit(stream, manifestResources:=p.Resources)
                                        If Not result.Success Then Throw New Exception(p.Name & ": " & String.Join(Environment.NewLine, result.Diagnostics))
                                    End Using
                                    For Each c In p.Content
                                        ' Content files are copied flat by file name, so files
                                        ' with the same name from different parts overwrite each
                                        ' other.
                                        File.Copy(Path.Combine(p.Dir, c), Path.Combine(outDir, Path.GetFileName(c)), True)
                                    Next
                                    Dim config = Path.Combine(p.Dir, "App.config")
                                    ' App.config is copied as the assembly's .config file, the
                                    ' name the Framework looks for at run time.
                                    If File.Exists(config) Then File.Copy(config, Path.Combine(outDir, p.AssemblyName & ext & ".config"), True)
                                End Sub)
        ' Package runtime assemblies are copied after all parts, overwriting any earlier files of
        ' the same name.
        For Each f In PackageRuntime
            File.Copy(f, Path.Combine(outDir, Path.GetFileName(f)), True)
        Next
        Console.WriteLine("written to " & outDir)
    End Sub

    Private Sub WriteRemoved(p As Part)
        Dim doc = XDocument.Load(p.ProjectFile, LoadOptions.PreserveWhitespace)
        Dim root = doc.Root
        ' Every Compile Remove element is deleted, and its ItemGroup too if nothing else is left
        ' in it; the current list is then written as one new sorted ItemGroup, or none when the
        ' list is empty.
        For Each el In root.Descendants("Compile").Where(Function(x) x.Attribute("Remove") IsNot Nothing).ToList()
            Dim group = el.Parent
            el.Remove()
            If Not group.Elements().Any() Then group.Remove()
        Next
        If p.Removed.Count > 0 Then
            Dim group As New XElement("ItemGroup")
            For Each r In p.Removed.OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase)
                group.Add(New XElement("Compile", New XAttribute("Remove", r)))
            Next
            root.Add(group)
        End If
        Dim settings As New Xml.XmlWriterSettings With {.OmitXmlDeclaration = True, .Indent = True}
        Using w = Xml.XmlWriter.Create(p.ProjectFile, settings)
            ' The root is rebuilt inside a new document so it is written without an XML
            ' declaration.
            Call New XDocument(New XElement(root.Name, root.Attributes(), root.Elements())).Save(w)
        End Using
    End Sub

End Module

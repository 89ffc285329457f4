' Build step of the database stand-in (stubs/OleDb, see Sustituto.vb): in one output folder, the
' references of each assembly to System.Data.OleDb.* and System.Data.SqlClient.* types are pointed at
' the stand-in assembly, so that at run time they resolve to it. Members the stand-in lacks are listed
' as warnings. An assembly without such references is left as it is.
'   mono Reencaminar.exe <carpeta de salida> <ruta de OleDbSustituto.dll>
Imports System.IO
Imports Mono.Cecil

Module Reencaminar
    Private ReadOnly Espacios As String() = {"System.Data.OleDb", "System.Data.SqlClient"}

    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("Uso: Reencaminar <carpeta de salida> <OleDbSustituto.dll>")
            Return 2
        End If
        Dim carpeta As String = Path.GetFullPath(args(0))
        Dim sustituto As AssemblyDefinition = AssemblyDefinition.ReadAssembly(args(1))
        Dim nombreSustituto As String = sustituto.Name.Name
        Dim resolvedor As New DefaultAssemblyResolver()
        resolvedor.AddSearchDirectory(carpeta)

        For Each archivo In Directory.GetFiles(carpeta).Where(Function(a) a.EndsWith(".dll", StringComparison.OrdinalIgnoreCase) OrElse a.EndsWith(".exe", StringComparison.OrdinalIgnoreCase))
            If Path.GetFileNameWithoutExtension(archivo).Equals(nombreSustituto, StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim pdb As String = Path.ChangeExtension(archivo, ".pdb")
            Dim ensamblado As AssemblyDefinition
            Try
                ensamblado = AssemblyDefinition.ReadAssembly(archivo, New ReaderParameters With {
                    .InMemory = True, .AssemblyResolver = resolvedor, .ReadSymbols = File.Exists(pdb),
                    .ThrowIfSymbolsAreNotMatching = False})
            Catch ex As BadImageFormatException
                Continue For
            End Try
            Using ensamblado
                Dim modulo As ModuleDefinition = ensamblado.MainModule
                Dim tipos = modulo.GetTypeReferences().Where(Function(t) t.DeclaringType Is Nothing AndAlso Espacios.Contains(t.Namespace) AndAlso
                                                                  TypeOf t.Scope Is AssemblyNameReference AndAlso t.Scope.Name = "System.Data").ToList()
                If tipos.Count = 0 Then Continue For

                Dim referencia As AssemblyNameReference = modulo.AssemblyReferences.FirstOrDefault(Function(r) r.Name = nombreSustituto)
                If referencia Is Nothing Then
                    referencia = New AssemblyNameReference(nombreSustituto, sustituto.Name.Version)
                    modulo.AssemblyReferences.Add(referencia)
                End If
                For Each t In tipos
                    t.Scope = referencia
                Next

                For Each miembro In modulo.GetMemberReferences()
                    Dim tipo As TypeReference = miembro.DeclaringType.GetElementType()
                    If tipo.Scope Is referencia AndAlso Resolver(miembro) Is Nothing Then
                        Console.WriteLine("{0}: warning REENC01: el sustituto OleDb no tiene {1}", Path.GetFileName(archivo), miembro.FullName)
                    End If
                Next
                For Each t In tipos
                    If t.Resolve() Is Nothing Then
                        Console.WriteLine("{0}: warning REENC01: el sustituto OleDb no tiene el tipo {1}", Path.GetFileName(archivo), t.FullName)
                    End If
                Next

                Dim conSimbolos As Boolean = File.Exists(pdb) AndAlso modulo.HasSymbols
                ' Written as new files put in place by a rename, so that a copy hard-linked to a part's
                ' own output stays as it was, and a build reading the assembly meanwhile (a project
                ' that references the program) finds the old file or the new one, never half of one.
                Dim temporal As String = Path.Combine(carpeta, Guid.NewGuid().ToString("N") & Path.GetExtension(archivo))
                ensamblado.Write(temporal, New WriterParameters With {.WriteSymbols = conSimbolos})
                If conSimbolos Then File.Replace(Path.ChangeExtension(temporal, ".pdb"), pdb, Nothing)
                File.Replace(temporal, archivo, Nothing)
                Console.WriteLine("Reencaminar: {0} ({1} tipos) -> {2}", Path.GetFileName(archivo), tipos.Count, nombreSustituto)
            End Using
        Next
        Return 0
    End Function

    Private Function Resolver(miembro As MemberReference) As IMemberDefinition
        Try
            Return miembro.Resolve()
        Catch ex As AssemblyResolutionException
            Return Nothing
        End Try
    End Function
End Module

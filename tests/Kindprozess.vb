Imports System.Reflection

''' <summary>
''' Die Programme enden mit "End" (Environment.Exit) und fragen mit MsgBox nach. Ein Test startet
''' deshalb diese Test-Exe als eigenen Prozess: Sub Main führt dort das Szenario aus, schließt jede
''' MsgBox nach kurzer Zeit und schreibt ihren Text auf die Standardausgabe.
''' </summary>
Public Module Kindprozess

    Public Szenarien As New Dictionary(Of String, Action(Of String()))

    Public Sub Main(args As String())
        ' Szenarien der Testklassen eintragen (jede Klasse mit Shared Sub Szenarien_eintragen)
        ' (im Updatepaket-Test ist DSA13_E1.exe eine Attrappe: Klassen, die sie brauchen, fallen weg)
        Dim typen As Type()
        Try
            typen = GetType(Kindprozess).Assembly.GetTypes()
        Catch ex As ReflectionTypeLoadException
            typen = ex.Types.Where(Function(t) t IsNot Nothing).ToArray()
        End Try
        For Each t As Type In typen
            Try
                Dim m = t.GetMethod("Szenarien_eintragen", BindingFlags.Public Or BindingFlags.Static)
                If m IsNot Nothing Then m.Invoke(Nothing, Nothing)
            Catch
            End Try
        Next
        Dim Wegklicker As New Timer With {.Interval = 300}
        AddHandler Wegklicker.Tick, AddressOf MsgBoxen_schließen
        Wegklicker.Start()
        Szenarien(args(0))(args.Skip(1).ToArray())
        Console.WriteLine("SZENARIO-ENDE")
    End Sub

    Private Sub MsgBoxen_schließen(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim texte = f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).
                    Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f)))
                Console.WriteLine("MSGBOX: " & f.Text & " | " & String.Join(" | ", texte).Replace(vbLf, " ").Replace(vbCr, " "))
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Der Ordner der Test-Exe (nicht die Schattenkopie des Testläufers).</summary>
    Public Function Testordner() As String
        Return Path.GetDirectoryName(New Uri(GetType(Kindprozess).Assembly.CodeBase).LocalPath)
    End Function

    ''' <summary>Startet ein Szenario in einem eigenen Mono-Prozess und gibt seine Ausgabe zurück.</summary>
    Public Function Starte(umgebung As Dictionary(Of String, String), ParamArray args As String()) As String
        Return Starte_in(Testordner(), umgebung, args)
    End Function

    ''' <summary>Wie Starte, aber mit der Test-Exe im Ordner ordner (z. B. einer Kopie als Updatepaket).</summary>
    Public Function Starte_in(ordner As String, umgebung As Dictionary(Of String, String), ParamArray args As String()) As String
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(ordner, "DSA13_Tests.exe") & """ " &
                                        String.Join(" ", args.Select(Function(a) """" & a & """")))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        If umgebung IsNot Nothing Then
            For Each kv In umgebung
                psi.EnvironmentVariables(kv.Key) = kv.Value
            Next
        End If
        Using p As Process = Process.Start(psi)
            Dim fehler = p.StandardError.ReadToEndAsync()
            Dim ausgabe = p.StandardOutput.ReadToEndAsync()
            If Not p.WaitForExit(120000) Then p.Kill()
            Return ausgabe.Result & fehler.Result
        End Using
    End Function

    ''' <summary>Ruft eine private Methode (z. B. einen Ereignishandler ohne Ereignis) auf.</summary>
    Public Function Aufrufen(ziel As Object, name As String, ParamArray args As Object()) As Object
        Dim m = ziel.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Return m.Invoke(ziel, args)
    End Function

    ''' <summary>Steuerelement (Friend WithEvents) eines Formulars über seinen Namen.</summary>
    Public Function Ctl(Of T)(f As Object, name As String) As T
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f), T)
    End Function

    ''' <summary>Ein leeres Datenverzeichnis für einen Programmstart im Kindprozess.</summary>
    Public Function Umgebung_mit_Datenpfad() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", Path.Combine(NeuerOrdner(), "DorteTix")}}
    End Function

    Public Function NeuerOrdner() As String
        Dim pfad = Path.Combine(Path.GetTempPath(), "dsa13test_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pfad)
        Return pfad
    End Function
End Module

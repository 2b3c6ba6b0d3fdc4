' Stand-in for the MicroSIP softphone, which is also the add-in's call helper:
' - no argument: the softphone runs (seen as process "microsip") until told to exit;
' - /exit: ends the running softphone;
' - --action=dial --name=callto --params=NUMBER: places the call, logged in the microsip.ini
'   beside the program: a new key of [CALLS] whose value starts with "NUMBER;", and
'   [Settings] callsLastKey set to that key. [Account1] is written by the add-in's options.
Module MicroSip
    Private ReadOnly Here As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location.Replace("\"c, "/"c))
    Private ReadOnly PidFile As String = Path.Combine(Here, "microsip.pid")

    Sub Main(args As String())
        Dim dial = args.FirstOrDefault(Function(a) a.StartsWith("--params="))
        If args.Contains("/exit") Then
            If File.Exists(PidFile) Then
                Try
                    Process.GetProcessById(CInt(File.ReadAllText(PidFile))).Kill()
                Catch
                End Try
                File.Delete(PidFile)
            End If
        ElseIf args.Contains("--action=dial") AndAlso dial IsNot Nothing Then
            LogCall(dial.Substring("--params=".Length).Trim(""""c))
        ElseIf args.Length = 0 AndAlso Path.GetFileName(Process.GetCurrentProcess().MainModule.FileName) <> "microsip" Then
            ' Mono names a process after its runtime binary: the softphone runs again under a copy
            ' of the runtime called "microsip", so that it is seen as process "microsip".
            Dim runtime = Path.Combine(Here, "microsip")
            If Not File.Exists(runtime) Then
                File.Copy(Process.GetCurrentProcess().MainModule.FileName, runtime)
                Process.Start("chmod", "+x """ & runtime & """").WaitForExit()
            End If
            Process.Start(New ProcessStartInfo(runtime, """" & Reflection.Assembly.GetExecutingAssembly().Location.Replace("\"c, "/"c) & """") With {.UseShellExecute = False})
        ElseIf args.Length = 0 Then
            File.WriteAllText(PidFile, Process.GetCurrentProcess().Id.ToString())
            Console.WriteLine("microsip: en service")
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        Else
            Console.Error.WriteLine("usage: microsip.exe [/exit | --action=dial --name=callto --params=NUMBER]")
            Environment.Exit(2)
        End If
    End Sub

    Private Sub LogCall(number As String)
        Dim ini = Path.Combine(Here, "microsip.ini")
        Dim key = Date.Now.ToString("yyyyMMddHHmmssfff")
        Dim lines = If(File.Exists(ini), File.ReadAllLines(ini).ToList(), New List(Of String))
        SetKey(lines, "CALLS", key, number & ";;" & DateTimeOffset.Now.ToUnixTimeSeconds() & ";0;2")
        SetKey(lines, "Settings", "callsLastKey", key)
        File.WriteAllLines(ini, lines)
        Console.WriteLine("microsip: appel " & number)
    End Sub

    ''' <summary>Sets key=value in [section], adding the section or the key when missing.</summary>
    Private Sub SetKey(lines As List(Of String), section As String, key As String, value As String)
        Dim start = lines.FindIndex(Function(l) l.Trim().Equals("[" & section & "]", StringComparison.OrdinalIgnoreCase))
        If start < 0 Then
            lines.Add("[" & section & "]")
            lines.Add(key & "=" & value)
            Exit Sub
        End If
        Dim i = start + 1
        Do While i < lines.Count AndAlso Not lines(i).TrimStart().StartsWith("[")
            If lines(i).Split("="c)(0).Trim().Equals(key, StringComparison.OrdinalIgnoreCase) Then
                lines(i) = key & "=" & value
                Exit Sub
            End If
            i += 1
        Loop
        lines.Insert(i, key & "=" & value)
    End Sub
End Module

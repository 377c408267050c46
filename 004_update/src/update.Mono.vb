' Finds Fenvaza's processes for update's waits and kills. Under Mono a mono-run Fenvaza.exe is named
' after the runtime (mono-sgen), not "Fenvaza", so there it is found by its command line instead.
Partial Class update
    Private Function FenvazaProcesses() As Process()
        Dim pp() As Process = Process.GetProcessesByName("Fenvaza")
        If pp.Count > 0 Then Return pp
        Return Process.GetProcesses().Where(Function(p)
                                                Try
                                                    Return p.ProcessName.StartsWith("mono") AndAlso IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(ChrW(0)).Any(Function(a) IO.Path.GetFileName(a.Replace("\", "/")) = "Fenvaza.exe")
                                                Catch ex As Exception
                                                    Return False
                                                End Try
                                            End Function).ToArray()
    End Function
End Class

' Finds Fenvaza's processes for update's waits and kills. Under Mono a mono-run Fenvaza.exe is named
' after the runtime (mono-sgen), not "Fenvaza", so there it is found as a process that has this
' folder's Fenvaza.exe loaded (listed in /proc/<id>/maps).
Partial Class update
    Private Function FenvazaProcesses() As Process()
        Dim pp() As Process = Process.GetProcessesByName("Fenvaza")
        If pp.Count > 0 Then Return pp
        Dim exe As String = IO.Path.GetFullPath(dir & "/Fenvaza.exe")
        Return Process.GetProcesses().Where(Function(p)
                                                Try
                                                    Return IO.File.ReadAllText("/proc/" & p.Id & "/maps").Contains(" " & exe & vbLf)
                                                Catch ex As Exception
                                                    Return False
                                                End Try
                                            End Function).ToArray()
    End Function
End Class

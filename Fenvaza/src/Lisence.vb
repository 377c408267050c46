''' <summary>
''' Builds a machine-bound text from the processor ids read through WMI and an MD5 of the machine
''' name, interleaving their characters and appending the raw processor ids.
''' </summary>
Module Lisence
    Private Function CpuId() As String
        Dim computer As String = "."
        Dim wmi As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & computer & "\root\cimv2")
        Dim processors As Object = wmi.ExecQuery("Select * from Win32_Processor")
        Dim cpu_ident As String = ""
        For Each cpu As Object In processors
            cpu_ident = cpu_ident & ", " & cpu.ProcessorId
        Next
        If cpu_ident.Length > 0 Then
            ' Drops the leading ", " so two processors give "id1, id2".
            cpu_ident = cpu_ident.Substring(2)
        End If
        Return cpu_ident
    End Function
    Public Function License() As [String]
        Dim s2 As String = ""
        Dim pcname As String = Environment.MachineName
        pcname = Encrypt.md5(pcname)
        Dim cpid As String = CpuId()

        Dim arrpc(cpid.Length - 1) As String
        ' Even positions put the cpu character first, odd ones the name character first: cpid "AB"
        ' with pcname "xy" gives "Ax-yB". pcname must be at least cpid.Length long, and an empty
        ' cpid makes Substring(1) throw.
        For i As Integer = 0 To cpid.Length - 1
            If i Mod 2 = 0 Then
                arrpc(i) = cpid.Substring(i, 1) & pcname.Substring(i, 1)
            Else : arrpc(i) = pcname.Substring(i, 1) & cpid.Substring(i, 1)
            End If
        Next
        For Each s As String In arrpc
            s2 &= "-" & s
        Next
        s2 = s2.Substring(1)
        Return s2 & " " & cpid
    End Function
    Public Function getCPUID() As String
        Return CpuId()
    End Function

End Module

Imports System.IO
Imports System.Reflection

Public Class UpdateTests
    ' Runs one of the form's workers on dir, as update_Load does, and gives its launch flag.
    Private Shared Function Run(dir As String, worker As String) As Boolean
        ' The members are private, hence reflection; Invoke runs the worker on the test thread
        ' until it ends, where update_Load would start a background thread.
        Const F = BindingFlags.NonPublic Or BindingFlags.Instance
        Using u As New update.update()
            ' Overwriting dir points the worker at the temporary folder.
            GetType(update.update).GetField("dir", F).SetValue(u, dir)
            GetType(update.update).GetMethod(worker, F).Invoke(u, Nothing)
            Return CBool(GetType(update.update).GetField("launch", F).GetValue(u))
        End Using
    End Function

    <Fact>
    Public Sub SwapsListedFilesThenRestoresThem()
        Dim d = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "upd" & Guid.NewGuid.ToString("N"))).FullName
        Dim f = Function(n As String) Path.Combine(d, n)
        ' update.exe is listed but skipped, so its __ copy stays; new.dll has no current file, so
        ' it is only renamed from new.dll__.
        File.WriteAllText(f("list.txt"), "core.dll" & vbCrLf & "update.exe" & vbCrLf & "new.dll" & vbCrLf)
        File.WriteAllText(f("core.dll"), "old")
        File.WriteAllText(f("core.dll__"), "new")
        File.WriteAllText(f("new.dll__"), "added")
        File.WriteAllText(f("update.exe__"), "")

        Assert.True(Run(d, "RunUpDate"))
        Assert.Equal("new", File.ReadAllText(f("core.dll")))
        Assert.Equal("old", File.ReadAllText(f("core.dll_old")))
        Assert.Equal("added", File.ReadAllText(f("new.dll")))
        Assert.True(File.Exists(f("update.exe__")))
        Assert.True(File.Exists(f("updated")))
        Assert.False(File.Exists(f("list.txt")))

        ' The updated marker from the swap is what sends update_Load to RunBackDate; restoring
        ' core.dll_old sets launch, as one file came back.
        Assert.True(Run(d, "RunBackDate"))
        Assert.Equal("old", File.ReadAllText(f("core.dll")))
        Assert.False(File.Exists(f("core.dll_old")))
        Directory.Delete(d, True)
    End Sub
End Class

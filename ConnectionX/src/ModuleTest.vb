''' <summary>
''' Connects to a local MySQL database and reads one value with GetScalar. It prints the value, or
''' prints "nothing" when no row matches, and then waits for Enter.
''' </summary>
Module ModuleTest

    Sub Main()
        Dim Connecx As New ConnectionX("mysql", 3306, False, False, "")
        Connecx.dbhost = "localhost"
        Connecx.dbname = "mnphar"
        Connecx.dbuser = "root"
        Connecx.dbpass = "YOUR_PASSWORD"
        Connecx.DoConnect(False)
        Dim getda As New GetDATAraw(Connecx)
        getda.sql = "Select `user` from `User` where id=2"
        Dim kq As String
        kq = getda.GetScalar
        If kq Is Nothing Then
            Console.WriteLine("nothing")
        Else
            Console.WriteLine(kq)
        End If
        Console.ReadLine()


    End Sub

End Module

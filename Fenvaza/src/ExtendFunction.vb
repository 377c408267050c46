' Keeps an extension level stored in a one-row database table, turns it into flags, and can add
' change-logging tables and triggers. DoExtend and DoExtendAfterCheck both read the level through
' CheckDBExtended, create and seed the table through CreatDBExt when that read reports -1, store
' the level on the shared db object, rebuild Opt from it and write db to config.bin beside the
' executable. CheckDBExtended is the only routine here that sets cmd.Connection, so CreatDBExt
' relies on running after it, while EnableAutorefresh relies on cmd already carrying a connection.
Imports MySql.Data.MySqlClient
Module ExtendFunction

    ''' <summary>
    ''' Splits a level from 0 to 15 into one flag per bit value 1, 2, 4 and 8, plus lvext0 for a
    ''' level of exactly 0; for example 13 = 8 + 4 + 1 sets lvext8, lvext4 and lvext1.
    ''' </summary>
    Class ExtendOption
        Private lvext As Integer
        Private lvext0 As Boolean
        Private lvext1 As Boolean
        Private lvext2 As Boolean
        Private lvext4 As Boolean
        Private lvext8 As Boolean
        Public Sub New(ByVal extval As Integer)
            Me.lvext = extval
            ExceLV()
        End Sub
        Private Sub ExceLV()
            ' A level outside 0 to 15, such as -1 or 16, matches no case and leaves every flag
            ' False, while level_ext still returns the raw value.
            Select Case lvext
                Case 0
                    Me.lvext0 = True
                    Exit Sub
                Case 1
                    Me.lvext1 = True
                    Exit Sub
                Case 2
                    Me.lvext2 = True
                    Exit Sub
                Case 3
                    Me.lvext1 = True
                    Me.lvext2 = True
                    Exit Sub
                Case 4
                    Me.lvext4 = True
                    Exit Sub
                Case 5
                    Me.lvext1 = True
                    Me.lvext4 = True
                    Exit Sub
                Case 6
                    Me.lvext2 = True
                    Me.lvext4 = True
                    Exit Sub
                Case 7
                    Me.lvext1 = True
                    Me.lvext2 = True
                    Me.lvext4 = True
                    Exit Sub
                Case 8
                    Me.lvext8 = True
                    Exit Sub
                Case 9
                    Me.lvext1 = True
                    Me.lvext8 = True
                    Exit Sub
                Case 10
                    Me.lvext2 = True
                    Me.lvext8 = True
                    Exit Sub
                Case 11
                    Me.lvext1 = True
                    Me.lvext2 = True
                    Me.lvext8 = True
                    Exit Sub
                Case 12
                    Me.lvext4 = True
                    Me.lvext8 = True
                    Exit Sub
                Case 13
                    Me.lvext1 = True
                    Me.lvext4 = True
                    Me.lvext8 = True
                    Exit Sub
                Case 14
                    Me.lvext2 = True
                    Me.lvext4 = True
                    Me.lvext8 = True
                    Exit Sub
                Case 15
                    Me.lvext1 = True
                    Me.lvext2 = True
                    Me.lvext4 = True
                    Me.lvext8 = True
                    Exit Sub
            End Select
        End Sub
        Public ReadOnly Property level_ext() As Integer
            Get
                Return lvext
            End Get
        End Property
        Public ReadOnly Property level_ext0() As Boolean
            Get
                Return lvext0
            End Get
        End Property
        Public ReadOnly Property level_ext1() As Boolean
            Get
                Return lvext1
            End Get
        End Property
        Public ReadOnly Property level_ext2() As Boolean
            Get
                Return lvext2
            End Get
        End Property
        Public ReadOnly Property level_ext4() As Boolean
            Get
                Return lvext4
            End Get
        End Property
        Public ReadOnly Property level_ext8() As Boolean
            Get
                Return lvext8
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Flags for the current db.level_ext, replaced with a new instance on every DoExtend or
    ''' DoExtendAfterCheck call.
    ''' </summary>
    Public Opt As ExtendOption
    Public Opt_ As ExtendOption
    ''' <summary>
    ''' Returns -1 when the query throws (for MySQL, only when the table does not exist), and callers
    ''' take that as a first run and create the table. Any other MySQL failure keeps the stored level.
    ''' An empty or NULL result converts to 0.
    ''' </summary>
    Private Function CheckDBExtended() As Integer
        Dim lv As Object = Nothing
        cmd.Connection = con
        cmd.CommandText = "Select `level` from " & extend_info
        Try
            lv = cmd.ExecuteScalar
        Catch ex As Exception
            Dim myEx As MySqlException = TryCast(ex, MySqlException)
            ' For any database type other than mysql, every exception, not just a missing table,
            ' ends in -1 and so leads to table creation.
            If db.typeDB = "mysql" AndAlso (myEx Is Nothing OrElse myEx.Number <> 1146) Then Return db.level_ext
            Return -1
        End Try
        If lv Is Nothing OrElse IsDBNull(lv) Then Return 0
        Return CInt(lv)
    End Function
    ''' <summary>
    ''' Always writes config.bin and sets db.extended to True, even when the stored level is
    ''' unchanged.
    ''' </summary>
    Public Sub DoExtend()
        Dim ext = CheckDBExtended()
        If ext = -1 Then
            '' first call
            CreatDBExt()
            db.level_ext = 0
        Else
            db.level_ext = ext
        End If
        Opt = New ExtendOption(db.level_ext)
        db.extended = True
        ' FileMode.Create truncates any existing config.bin, so the whole serialized db replaces
        ' the previous file.
        Dim s As IO.FileStream = New IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
        Dim bf As Runtime.Serialization.Formatters.Binary.BinaryFormatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        bf.Serialize(s, db)
        s.Close()

    End Sub
    ''' <summary>
    ''' Unlike DoExtend, this writes config.bin only on first run or when the database level differs
    ''' from the one already in db, and it never touches db.extended.
    ''' </summary>
    Public Sub DoExtendAfterCheck()
        Dim ext = CheckDBExtended()
        If ext = -1 Then
            '' first call
            CreatDBExt()
            db.level_ext = 0
            Opt = New ExtendOption(db.level_ext)
            ''write config
            Dim s As IO.FileStream = New IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
            Dim bf As Runtime.Serialization.Formatters.Binary.BinaryFormatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bf.Serialize(s, db)
            s.Close()
        Else
            If db.level_ext <> ext Then
                db.level_ext = ext
                Opt = New ExtendOption(db.level_ext)
                ''write config
                Dim s As IO.FileStream = New IO.FileStream(My.Application.Info.DirectoryPath & "\config.bin", IO.FileMode.Create)
                Dim bf As Runtime.Serialization.Formatters.Binary.BinaryFormatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                bf.Serialize(s, db)
                s.Close()
            End If


        End If
        ' Rebuilt on every path, so Opt matches db.level_ext even when nothing was written.
        Opt = New ExtendOption(db.level_ext)
    End Sub
    ''' <summary>
    ''' Creates the level table and seeds row id 0 with level 0, so the next CheckDBExtended reads 0
    ''' instead of -1; a type other than mysql or oledb does nothing.
    ''' </summary>
    Private Sub CreatDBExt()
        Dim qr As String = ""

        If db.typeDB = "mysql" Then
            qr = "CREATE TABLE `" & extend_info & "` (`id` int(11) NOT NULL ,`level` smallint(6) DEFAULT 0,`note` " & _
                "varchar(100) DEFAULT NULL,PRIMARY KEY (`id`)) ENGINE=InnoDB AUTO_INCREMENT=0 " & _
                "DEFAULT CHARSET=utf8; "
            qr &= " Insert into " & extend_info & " (id,level) values(0,0);"
            ' Both statements go in one command text here, whereas the oledb branch runs the
            ' CREATE and the INSERT as two separate commands.
            cmd.CommandText = qr
            cmd.ExecuteNonQuery()
        ElseIf db.typeDB = "oledb" Then
            qr = "CREATE TABLE `" & extend_info & "` (`id` int," & _
                "`level` int,`note` " & _
                "varchar(100),PRIMARY KEY (`id`)) ;"
            cmd.CommandText = qr
            cmd.ExecuteNonQuery()
            cmd.CommandText = "Insert into " & extend_info & " (`id`,`level`) values(0,0);"
            cmd.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Probes a table with a one-row select and, if that select throws for any reason, creates two
    ''' key tables plus three triggers per source table that log each insert, update and delete.
    ''' </summary>
    Public Sub EnableAutorefresh()
        ' tail is everything after the first 11 characters of dsnhomthuoc and suffixes every
        ' created name; dsnhomthuoc needs at least 11 characters or Substring throws.
        Dim tail As String = dsnhomthuoc.Substring(11)
        cmd.CommandText = "Select * from " & dsthuoc_ban_key & " limit 1"
        Try
            cmd.ExecuteScalar()
        Catch ex As Exception
            Dim q2 As String = ""
            ' Each key row records the changed row's key and an action code: ADD from the column
            ' default on insert, UPD on update, DEL on delete, with the auto-increment id giving
            ' the order of changes.
            q2 &= "CREATE TABLE `dsthuoc_ban_key" & tail & "` (`id` bigint(11) unsigned NOT NULL AUTO_INCREMENT,`stt_key` int(11) NOT NULL,`act` varchar(3) NOT NULL DEFAULT 'ADD',PRIMARY KEY (`id`)) ENGINE=InnoDB AUTO_INCREMENT=0 DEFAULT CHARSET=utf8; "
            q2 &= "CREATE TABLE `dsthuoc_kho_key" & tail & "` (`id` bigint(11) unsigned NOT NULL AUTO_INCREMENT,`mathuoc_key` varchar(15) NOT NULL,`act` varchar(3) NOT NULL DEFAULT 'ADD',PRIMARY KEY (`id`)) ENGINE=InnoDB AUTO_INCREMENT=0 DEFAULT CHARSET=utf8; "
            q2 &= "/*!50003 CREATE TRIGGER `dsthuoc_ban" & tail & "_AFTER_INSERT` AFTER INSERT ON `dsthuoc_ban" & tail & "` FOR EACH ROW BEGIN Insert into dsthuoc_ban_key" & tail & "(stt_key) values(new.stt); END */; "
            q2 &= "/*!50003 CREATE TRIGGER `dsthuoc_ban" & tail & "_AFTER_UPDATE` AFTER UPDATE ON `dsthuoc_ban" & tail & "` FOR EACH ROW BEGIN Insert into dsthuoc_ban_key" & tail & "(stt_key,act) values(new.stt,'UPD'); END */; "
            q2 &= "/*!50003 CREATE TRIGGER `dsthuoc_ban" & tail & "_AFTER_DELETE` AFTER DELETE ON `dsthuoc_ban" & tail & "` FOR EACH ROW BEGIN Insert into dsthuoc_ban_key" & tail & "(stt_key,act) values(old.stt ,'DEL'); END */; "

            ' Same pattern for the kho table, keyed by mathuoc stored into the varchar(15)
            ' mathuoc_key column instead of a numeric stt.
            q2 &= "/*!50003 CREATE TRIGGER `dsthuoc_kho" & tail & "_AFTER_INSERT` AFTER INSERT ON `dsthuoc_kho" & tail & "` FOR EACH ROW BEGIN Insert into dsthuoc_kho_key" & tail & "(mathuoc_key) values(new.mathuoc); END */; "
            q2 &= "/*!50003 CREATE TRIGGER `dsthuoc_kho" & tail & "_AFTER_UPDATE` AFTER UPDATE ON `dsthuoc_kho" & tail & "` FOR EACH ROW BEGIN Insert into dsthuoc_kho_key" & tail & "(mathuoc_key,act) values(new.mathuoc,'UPD'); END */; "
            q2 &= "/*!50003 CREATE TRIGGER `dsthuoc_kho" & tail & "_AFTER_DELETE` AFTER DELETE ON `dsthuoc_kho" & tail & "` FOR EACH ROW BEGIN Insert into dsthuoc_kho_key" & tail & "(mathuoc_key,act) values(old.mathuoc ,'DEL'); END */; "

            cmd.CommandText = q2
            ' All eight statements are sent as one command, so this path depends on a MySQL
            ' connection.
            cmd.ExecuteNonQuery()
        End Try
    End Sub

End Module

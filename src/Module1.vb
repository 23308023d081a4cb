' Keeps shared settings and offers database helpers for a Windows Forms program whose records live
' either in a SQL Server database or in an Access file, as sjklx chooses. Public fields hold the
' settings and the logged-in operator. getdwxx fills several of them from the bm_dw row with bmid
' -100, and later helpers read them. Nearly every helper calls conntosql first, runs one command
' on the single shared oleDbConnection1 and closes its reader before the next helper runs; most
' catch every exception and return a default. The file also holds INI, hex-text, log-file,
' window-placement, printing and grid-scroll helpers.
Imports System.Runtime.InteropServices

Module Module1
Public swxgqxbj As Boolean = False

Public dxtzglgs As String
Public qxdxtzglgs As String
Public swtzglgs As String
Public qxswtzglgs As String
Public swtqtsbl As Integer
Public curselectswbh As String
''' <summary>
''' Either "sql" or "access"; each helper tests it to pick the connection string and the SQL
''' dialect, and any other value matches neither branch.
''' </summary>
Public sjklx As String
''' <summary>
''' With sqluserbl and sqlpwdbl, used only when sjklx is "sql"; the Access file is always sysdb.mdb
''' in the program's startup folder.
''' </summary>
Public sqlipadd As String
Public sqluserbl As String
Public sqlpwdbl As String
''' <summary>
''' dwmc through softzcm are set by getdwxx, and each falls back to a fixed default when its column
''' is null or the row is absent.
''' </summary>
Public dwmc As String
Public hydqz As String
''' <summary>
''' A value of 1 makes getcurhybh take numbers from the shared bm_dw row with bmid -100; any other
''' value uses the row of the bmid it is given.
''' </summary>
Public hydqzbj As Integer
Public hytqsjbl As Integer
Public hfyetxsjbl As String
Public softzcm As String
''' <summary>
''' Written into dj_log with every entry by writetolog.
''' </summary>
Public czybm_qj As Integer
Public czy_qj As String
Public czybmid_qj As Integer
Public czybmmc_qj As String
Public czyqx_qj As Integer
Public xsbbmhydj As Integer
Public cxlxdwgjz As String
Public dragwithhydjlist As Boolean
Public hydjlisttop As Integer
Public hydjlistleft As Integer
Public dragwithhydjlist2 As Boolean
Public hydjlisttop2 As Integer
Public hydjlistleft2 As Integer
Public dxjszswdjbj As Integer = 0
Public dxjszhydjbj As Integer = 0
Public newhydjts2 As Integer = 0
Public newhydjts As Integer = 0
Public newsmsts As Integer = 0
Public curselecthybh As String
''' <summary>
''' Every helper runs its command on this one connection after calling conntosql, which may replace
''' the object, so no reference to it should be kept across calls.
''' </summary>
Public oleDbConnection1 As New System.Data.OleDb.OleDbConnection()
''' <summary>
''' Rebuilt from sjklx and the settings on every conntosql call.
''' </summary>
Public strConnect As String

'读取或设置ini文件
' kernel32's two functions are managed ones in stubs/kernel32.vb.

    Public Function GetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        Dim sINIFile As String
        ' Fills the buffer with 256 spaces and passes that length along, so up to 256 characters
        ' can come back in it.
        sINIFile = LSet(sINIFile, 256)
        GetPrivateProfileString(Section, AppName, lpDefault, sINIFile, Len(sINIFile), FileName)
        ' Keeps the text before the first Chr(0): for a buffer holding "abc", then Chr(0), then
        ' padding, InStr gives 4 and Left takes 3 characters.
        GetINI = Left(sINIFile, InStr(sINIFile, Chr(0)) - 1)
    End Function


    ''' <summary>
    ''' The parameter named lpDefault is the value written for AppName in Section, not a default.
    ''' </summary>
    Public Function WriteINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As Long
        WriteINI = WritePrivateProfileString(Section, AppName, lpDefault, FileName)
    End Function

Public Sub conntosql()
    ' The string is rebuilt on every call, so changed settings take effect the next time the
    ' connection is reopened; a connection that is already open keeps its old settings.
    If sjklx = "sql" Then strConnect = "Provider=SQLOLEDB;Persist Security Info=False; Data Source=" & sqlipadd & ";Initial Catalog=hyinfo;User ID=" & sqluserbl & ";Password=" & sqlpwdbl & ";"
    If sjklx = "access" Then strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;" & _
"Data Source=" & Application.StartupPath & "\sysdb.mdb;"
    ' A failure to open is caught and dropped here; callers learn of it from the state, as getdwxx
    ' checks, or from the exception that their own command then throws.
    Try
        ' Only a closed, broken or connecting connection is replaced, so repeated calls reuse an
        ' open one. Once the first block has opened it, the state is Open and the two tests below
        ' do not match.
        If oleDbConnection1.State = ConnectionState.Closed Then
            oleDbConnection1.Dispose()
            oleDbConnection1 = New System.Data.OleDb.OleDbConnection(strConnect)
            oleDbConnection1.Open()
        End If
        If oleDbConnection1.State = ConnectionState.Broken Then
            oleDbConnection1.Close()
            oleDbConnection1.Dispose()
            oleDbConnection1 = New System.Data.OleDb.OleDbConnection(strConnect)
            oleDbConnection1.Open()
        End If
        If oleDbConnection1.State = ConnectionState.Connecting Then
            oleDbConnection1.Close()
            oleDbConnection1.Dispose()
            oleDbConnection1 = New System.Data.OleDb.OleDbConnection(strConnect)
            oleDbConnection1.Open()
        End If
    Catch ex As Exception

    End Try
    
End Sub
Public Function conntosqlok(ByVal tsjklx As String, ByVal tipadd As String, ByVal tusername As String, ByVal tpasswd As String) As Boolean
    Dim strC As String = ""
    Try

        If tsjklx = "sql" Then strC = "Provider=SQLOLEDB;Persist Security Info=False; Data Source=" & tipadd & ";Initial Catalog=hyinfo;User ID=" & tusername & ";Password=" & tpasswd & ";"
        If tsjklx = "access" Then strC = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;" & _
"Data Source=" & Application.StartupPath & "\sysdb.mdb;"
        conntosqlok = False
        ' Tests the given settings on a separate connection, and Using closes it again, so
        ' oleDbConnection1 is not touched. Any error, including an unknown tsjklx that leaves strC
        ' empty, ends with False.
        Using rlc = New System.Data.OleDb.OleDbConnection(strC)
            rlc.Open()
            If rlc.State = ConnectionState.Open Then
                conntosqlok = True
            End If
        End Using
        
    Catch ex As Exception

    End Try
End Function
Public Sub getdwxx()
    Dim strsql As String
    Try
        conntosql()
        ' Returns with the globals unchanged when no connection could be opened, so earlier
        ' values, or Nothing, stay in place.
        If oleDbConnection1.State <> ConnectionState.Open Then Return
        ' isnull and iif give the same fallbacks as the no-row branch below, so every field gets a
        ' value either way; only the row with bmid -100 is read.
        If sjklx = "sql" Then strsql = "select isnull(dwmc,'未设置单位名称') as dwmc,isnull(hydqz,'BH_') as hydqz,isnull(hydqzbj,1) as hydqzbj,isnull(hytqsjbl,1) as hytqsjbl,isnull(lxrsj,'') as lxrsj,isnull(dwzcm,'') as dwzcm from bm_dw where bmid=-100 "
        If sjklx = "access" Then strsql = "select iif(isnull(dwmc),'未设置单位名称',dwmc) as dwmc,iif(isnull(hydqz),'BH_',hydqz) as hydqz,iif(isnull(hydqzbj),1,hydqzbj) as hydqzbj,iif(isnull(hytqsjbl),1,hytqsjbl) as hytqsjbl,iif(isnull(lxrsj),'',lxrsj) as lxrsj,iif(isnull(dwzcm),'',dwzcm) as dwzcm from bm_dw where bmid=-100 "
       Dim dtr As System.Data.OleDb.OleDbDataReader
        Dim dcm = New System.Data.OleDb.OleDbCommand()
        dcm.Connection = oleDbConnection1
        dcm.CommandText = strsql
        dtr = dcm.ExecuteReader()
        If dtr.HasRows Then
            dtr.Read()
            dwmc = dtr("dwmc")
            hydqz = dtr("hydqz")
            hydqzbj = dtr("hydqzbj")
            hytqsjbl = dtr("hytqsjbl")
            hfyetxsjbl = dtr("lxrsj")
            softzcm = dtr("dwzcm")
        Else
            dwmc = "未设置单位名称"
            hydqz = "BH_"
            hydqzbj = 1
            hytqsjbl = 1
            hfyetxsjbl = ""
            softzcm = ""
        End If
        dtr.Close()
        dcm.Dispose()
    Catch ex As Exception
        MsgBox("读取单位信息出错，请检查数据库配置信息。", MsgBoxStyle.Critical, "登录提示")
    End Try
End Sub
Public Function HEX_to_DEC(ByVal Hexs As String) As Long  '十六进制转换十进制函数
    Dim i As Long, Cur_Hex As String
    Dim Dec_Num As Long
    ' Walks from the last character, whose weight is 16^0. For "1F", i=1 takes "F" and adds 15,
    ' then i=2 takes "1" and adds 16, so the result is 31. Characters other than 0-9 and
    ' upper-case A-F add nothing but still take up a place.
    For i = 1 To Len(Hexs)
        Cur_Hex = Mid(Hexs, Len(Hexs) - i + 1, 1)
        Select Case Cur_Hex'判断每位16进制数的数值，转换成10进制对应数
            Case "0"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 0
            Case "1"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 1
            Case "2"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 2
            Case "3"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 3
            Case "4"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 4
            Case "5"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 5
            Case "6"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 6
            Case "7"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 7
            Case "8"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 8
            Case "9"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 9
            Case "A"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 10
            Case "B"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 11
            Case "C"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 12
            Case "D"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 13
            Case "E"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 14
            Case "F"
                Dec_Num = Dec_Num + 16 ^ (i - 1) * 15
        End Select
    Next
    HEX_to_DEC = Dec_Num
End Function

Public Sub writetologfile(ByVal slog As String)
    Dim slogfile As String
    Dim ex1 As Boolean
    Dim ex2 As Boolean
    ' One file per day, named by the date digits, kept in a log folder under the program's folder.
    slogfile = Application.StartupPath & "\log\" & Format(Now, "yyyyMMdd") & "日志.txt"
    ex1 = My.Computer.FileSystem.FileExists(slogfile)
    ' On the first write of the day this creates the folder and an empty file; after that, every
    ' call appends one line that starts with the current time in brackets.
    If ex1 = False Then
        ex2 = My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\log")
        If ex2 = False Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\log")
        End If
        My.Computer.FileSystem.WriteAllText(slogfile, String.Empty, False)
    End If
    My.Computer.FileSystem.WriteAllText(
           slogfile, "[" & Now & "]" & slog & vbCrLf, True)

End Sub
Public Function getbmxx(ByVal bmid As Integer, ByVal lx As Integer) As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String = ""
    Dim tstr As String
    tcm = New System.Data.OleDb.OleDbCommand()
    getbmxx = ""
    Try
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = "select * from bm_bm  where bmid=" & bmid
        tdtr = tcm.ExecuteReader()

        ' lx picks the field. 1 gives the id and name joined by a hyphen, so bmid 3 with name "X"
        ' gives "3-X", because Str puts a space before a positive number and Trim removes it. 2 to
        ' 6 give bmid, bmmc, qybj, bmdm and px. Any other lx, no row or an error leaves the empty
        ' string set above.
        If tdtr.HasRows Then
            tdtr.Read()
            If lx = 1 Then
                tstr = Trim(Str(tdtr("bmid"))) + "-" + tdtr("bmmc")
                getbmxx = tstr
            End If
            If lx = 2 Then

                getbmxx = Trim(Str(tdtr("bmid")))
            End If
            If lx = 3 Then

                getbmxx = tdtr("bmmc")
            End If
            If lx = 4 Then

                getbmxx = Trim(Str(tdtr("qybj")))
            End If
            If lx = 5 Then

                getbmxx = tdtr("bmdm")
            End If
            If lx = 6 Then

                getbmxx = tdtr("px")
            End If

        End If
        tdtr.Close()
    Catch ex As Exception

    End Try

End Function
Public Function getmaxbmid(ByVal bmid As Integer, ByVal lx As Integer) As Integer
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    tcm = New System.Data.OleDb.OleDbCommand()

    Try
        ' Both values of lx run the same query and add one, so lx does not change the result. The
        ' highest bmid plus one is returned, 1 for an empty table, and 0, the Integer default, if
        ' anything fails.
        If lx = 1 Then
            tsql = "select (bmid) from bm_bm order by bmid desc"
        Else
            tsql = "select (bmid) from bm_bm order by bmid desc"
        End If
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            tdtr.Read()
            If lx = 1 Then
                getmaxbmid = tdtr("bmid") + 1
            Else
                 getmaxbmid = tdtr("bmid") + 1
            End If
        Else
            getmaxbmid = 1
        End If

        tdtr.Close()
    Catch ex As Exception

    End Try

End Function
Public Function getmaxczybm() As Integer
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String = "select czybm from bm_czy order by czybm desc"
    tcm = New System.Data.OleDb.OleDbCommand()

    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tdtr = tcm.ExecuteReader()
        ' Highest czybm plus one, so 41 after 40; 1 when bm_czy is empty, and 0 on any error.
        If tdtr.HasRows Then
            tdtr.Read()
            getmaxczybm = tdtr("czybm") + 1
        Else
            getmaxczybm = 1
        End If

        tdtr.Close()
    Catch ex As Exception
        getmaxczybm = 0
    End Try
End Function
Public Function exitczydlm(ByVal czybm As Integer, ByVal czydlm As String) As Boolean
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    tcm = New System.Data.OleDb.OleDbCommand()
    ' Starts as True and is set True again on error, so any failure reports the name as taken.
    exitczydlm = True
    Try

        ' Looks for another operator with the same czydlm and leaves out the row with czybm
        ' itself, so saving an operator under its own login is not counted as a clash.
        tsql = "select czydlm from bm_czy where czydlm=? and czybm<>" & czybm
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tcm.Parameters.AddWithValue("?", If(czydlm, ""))
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            exitczydlm = True
        Else
            exitczydlm = False
        End If

        tdtr.Close()
    Catch ex As Exception
        exitczydlm = True
    End Try
End Function

Public Function exitczy(ByVal czybm As Integer, ByVal czy As String) As Boolean
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    tcm = New System.Data.OleDb.OleDbCommand()
    exitczy = True
    Try

        ' As in exitczydlm, the operator's own row is left out, and any error reports the name as
        ' taken.
        tsql = "select czy from bm_czy where czy=? and czybm<>" & czybm
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tcm.Parameters.AddWithValue("?", If(czy, ""))
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            exitczy = True
        Else
            exitczy = False
        End If

        tdtr.Close()
    Catch ex As Exception
        exitczy = True
    End Try
End Function
Public Function exitczybm(ByVal czybm As Integer) As Boolean
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    tcm = New System.Data.OleDb.OleDbCommand()
    ' True when the code already exists, and also on any error.
    exitczybm = True
    Try

        tsql = "select czybm from bm_czy where  czybm=" & czybm
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            exitczybm = True
        Else
            exitczybm = False
        End If

        tdtr.Close()
    Catch ex As Exception
        exitczybm = True
    End Try
End Function
Public Function exitbmmc(ByVal bmmc As String) As Boolean
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    tcm = New System.Data.OleDb.OleDbCommand()
    ' True when any department already has this bmmc, or on error; no row is left out here, so a
    ' department's own name counts.
    exitbmmc = True
    Try

        tsql = "select bmmc from bm_bm where  bmmc=?"
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tcm.Parameters.AddWithValue("?", If(bmmc, ""))
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            exitbmmc = True
        Else
            exitbmmc = False
        End If

        tdtr.Close()
    Catch ex As Exception
        exitbmmc = True
    End Try
End Function

Public Function getcurhybh(ByVal bmid As Integer) As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tcm1 As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String = ""
    Dim tsql2 As String
    Dim tstr As String = ""
    tcm = New System.Data.OleDb.OleDbCommand()
    tcm1 = New System.Data.OleDb.OleDbCommand()
    ' With hydqzbj 1, every number comes from the single counter on the bm_dw row with bmid -100;
    ' otherwise each bmid keeps its own prefix and counter.
    If hydqzbj = 1 Then
        tsql2 = "select * from bm_dw  where bmid=-100"
    Else
        tsql2 = "select * from bm_dw  where bmid=" & bmid
    End If
  
    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql2
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            tdtr.Read()
            If hydqzbj = 1 Then
                ' The number is the prefix hydqz followed by the current blz, and blz is then
                ' raised by one so that the next call gets the next number: prefix "BH_" with blz
                ' 7 gives "BH_7" and leaves blz at 8.
                tstr = tdtr("hydqz") & Trim(Str(tdtr("blz")))
                tcm1.Connection = oleDbConnection1
                tcm1.CommandText = "update bm_dw set blz=blz+1 where bmid=-100"
                tcm1.ExecuteNonQuery()
            Else
                tstr = tdtr("hydqz") & Trim(Str(tdtr("blz")))
                tcm1.Connection = oleDbConnection1
                tcm1.CommandText = "update bm_dw set blz=blz+1 where bmid=" & bmid
                tcm1.ExecuteNonQuery()
            End If
        End If
        tdtr.Close()
        ' With no matching row the fixed number "LS_1" is returned. An error skips this line and
        ' returns whatever tstr held, which is empty if the read failed.
        If tstr = "" Then tstr = "LS_" + "1"
    Catch ex As Exception

    End Try
    getcurhybh = tstr
End Function
Public Function getczybmxx(ByVal czybm As Integer, ByVal lx As Integer) As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tcm1 As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader = Nothing
    Dim tsql As String
    Dim tstr As String

    ' Joins the operator to its department through bmid. lx values 1, 2, 3 and 5 return bmid,
    ' bmdm, bmmc and czy; other values, or no row, return Nothing.
    tsql = "select a.bmid,a.bmmc,a.bmdm,b.czy from bm_bm a,bm_czy b where a.bmid=b.bmid and  b.czybm=" & czybm
    tcm = New System.Data.OleDb.OleDbCommand()
    tcm1 = New System.Data.OleDb.OleDbCommand()

    Try
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            tdtr.Read()
            If lx = 1 Then getczybmxx = Trim(Str(tdtr("bmid")))
            If lx = 2 Then getczybmxx = Trim(tdtr("bmdm"))
            If lx = 3 Then getczybmxx = Trim(tdtr("bmmc"))
            If lx = 5 Then getczybmxx = Trim(tdtr("czy"))
        End If
        tdtr.Close()
    Catch ex As Exception
        ' Closes the reader here as well, since an error after ExecuteReader would otherwise leave
        ' it open on the shared connection.
        If tdtr IsNot Nothing Then tdtr.Close()
        MsgBox("根据人员编码取部门信息出错！" + ex.ToString)
    End Try

End Function
Public Function getbmid(ByVal bmmc As String, ByVal lx As Integer) As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tcm1 As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String

    tsql = "select * from bm_bm where bmmc=?"
    tcm = New System.Data.OleDb.OleDbCommand()
    tcm1 = New System.Data.OleDb.OleDbCommand()

    Try
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tcm.Parameters.AddWithValue("?", If(bmmc, ""))
        tdtr = tcm.ExecuteReader()

        ' Only lx 1 returns a value, the trimmed bmid text; any other lx, no row or an error gives
        ' Nothing.
        If tdtr.HasRows Then
            tdtr.Read()
            If lx = 1 Then
                getbmid = Trim(Str(tdtr("bmid")))
            End If

        End If
        tdtr.Close()
    Catch ex As Exception

    End Try
End Function
Public Function getcurhybhqsfs() As Integer
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String = "select * from bm_dw  where bmid=-100"
    tcm = New System.Data.OleDb.OleDbCommand()

    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tdtr = tcm.ExecuteReader()
        ' Reads hydqzbj fresh from the database rather than using the copy getdwxx keeps; 0 when
        ' the row is missing, and 0 by default on error.
        If tdtr.HasRows Then
            tdtr.Read()
            getcurhybhqsfs = tdtr("hydqzbj")
        Else
            getcurhybhqsfs = 0
        End If
        tdtr.Close()
    Catch ex As Exception

    End Try
End Function
Public Function getxsbbmhydj() As Integer
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String = "select * from bm_dw  where bmid=-100"
    tcm = New System.Data.OleDb.OleDbCommand()

    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tdtr = tcm.ExecuteReader()
        ' Reads xsbbmhydj from the same row with bmid -100; 0 when the row is missing or on error.
        If tdtr.HasRows Then
            tdtr.Read()
            getxsbbmhydj = tdtr("xsbbmhydj")
        Else
            getxsbbmhydj = 0
        End If
        tdtr.Close()
    Catch ex As Exception

    End Try
End Function
Public Function getstringczyxx(ByVal s As String) As String
    Dim sz() As String
    Dim mstr, mstr1 As String
    Dim i, j As Integer
    ' Empty input gives an empty result without touching the database.
    If s = "" Then
        getstringczyxx = ""
        Exit Function
    End If

    ' Full-width commas become ASCII ones, and line breaks and tabs are removed, so "A，B" and
    ' "A,B" split the same way.
    mstr1 = Replace(s, "，", ",")
    mstr1 = Replace(mstr1, Chr(13), "")
    mstr1 = Replace(mstr1, Chr(10), "")
    mstr1 = Replace(mstr1, Chr(9), "")
    sz = Split(mstr1, ",")
    j = UBound(sz)
    ' Each department name expands to itself followed by its operators, all joined by commas; if A
    ' has operator u1 and B has none, the text "A，B" becomes "A,u1,B".
    For i = 0 To j
        If i = 0 Then
            mstr = getczybybmmc(Trim(sz(i)))
        Else
            mstr = mstr & "," & getczybybmmc(Trim(sz(i)))
        End If
    Next
    mstr1 = ""
    ' Turns every comma into ',' so that quoting the whole text gives a list of quoted items:
    ' "A,u1,B" becomes "A','u1','B".
    mstr1 = Replace(mstr, ",", "','")
    getstringczyxx = mstr1

End Function

Function getczybybmmc(ByVal bmmc As String) As String
    Dim tsql As String
    Dim tsjhm As String
    Dim tmstr As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tcm1 As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader

    tsql = "select b.czy from bm_bm a,bm_czy b where a.bmid=b.bmid and  a.bmmc=?"

    tcm = New System.Data.OleDb.OleDbCommand()
    tcm1 = New System.Data.OleDb.OleDbCommand()
    ' Starts from bmmc itself, so a department with no operators, or a failed query, yields just
    ' its name; each operator adds "," and its trimmed czy.
    tmstr = bmmc
    Try
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tcm.Parameters.AddWithValue("?", If(bmmc, ""))
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            While tdtr.Read()
                tmstr = tmstr & "," & Trim(tdtr("czy"))
            End While
            
        End If
        tdtr.Close()
    Catch ex As Exception
    End Try
    getczybybmmc = tmstr
End Function
Public Sub writetolog(ByVal slog As String)
    Dim tcm As System.Data.OleDb.OleDbCommand
   
    Dim stsql As String

    tcm = New System.Data.OleDb.OleDbCommand()

    ' The time comes from the database clock, getdate() or Now by dialect. The operator code is
    ' the global czybm_qj, and the log text goes in as a parameter.
    If sjklx = "sql" Then stsql = "insert into dj_log(czybm,czrq,nr) values (" & czybm_qj & ",getdate() ,?)"
    If sjklx = "access" Then stsql = "insert into dj_log(czybm,czrq,nr) values (" & czybm_qj & ",Now,?)"

    Try
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = stsql
        tcm.Parameters.AddWithValue("?", If(slog, ""))
        tcm.ExecuteNonQuery()
        
    Catch ex As Exception

    End Try

End Sub

Public Function checkhydj(ByVal thybh As String, ByVal lx As Integer) As Boolean
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    checkhydj = False
    tcm = New System.Data.OleDb.OleDbCommand()
    ' lx 1 looks for dj_dxtz rows for the number with fszt from -1 to 0; both dialects use the
    ' same text.
    If lx = 1 Then
        If sjklx = "sql" Then tsql = "select * from dj_dxtz  where fszt>=-1 and fszt<=0 and hybh=?"
        If sjklx = "access" Then tsql = "select * from dj_dxtz  where fszt>=-1 and fszt<=0 and hybh=?"
    End If
    If lx = 2 Then
        ' lx 2 looks for dj_task rows whose zfrq still holds the far-future value in the query and
        ' whose zzrq lies after the database's current time.
        If sjklx = "sql" Then tsql = "select * from dj_task  where zfrq='9999-12-31' and zzrq>getdate()  and hybh=?"
        If sjklx = "access" Then tsql = "select * from dj_task  where zfrq=cdate('9999/12/31') and zzrq>now  and hybh=?"
    End If

    ' Any other lx leaves tsql unset, so the command fails and the Catch keeps False.
    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tcm.Parameters.AddWithValue("?", If(thybh, ""))
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            checkhydj = True
        End If
        tdtr.Close()
    Catch ex As Exception

    End Try
End Function
Public Sub setwinpostion(ByVal obj As Form)
    Dim mtop, mheight, mleft, mwidth, sh, sw As Integer
    mtop = hydjmain.Top
    mleft = hydjmain.Left
    mwidth = hydjmain.Width
    mheight = hydjmain.Height
    sh = My.Computer.Screen.Bounds.Height
    sw = My.Computer.Screen.Bounds.Width
    ' Tries the left of hydjmain first, then its right, and only when neither side has room
    ' centres obj horizontally.
    If mleft >= obj.Width Then

        obj.Left = mleft - obj.Width

    End If
    ' With the screen 1920 wide, hydjmain at left 100 and 800 wide, and obj 500 wide: 100 is under
    ' 500, but 1020 is free on the right, so obj.Left becomes 900.
    If mleft < obj.Width And (sw - mleft - mwidth) >= obj.Width Then

        obj.Left = mleft + hydjmain.Width

    End If
    If mleft < obj.Width And (sw - mleft - mwidth) < obj.Width Then

        ' With no room at either side, obj goes below hydjmain if it fits there, else above it if
        ' there is room, else centred vertically.
        obj.Left = sw / 2 - obj.Width / 2
        If (sh - mtop - mheight) >= obj.Height Then

            obj.Top = mtop + mheight

        End If
        If (sh - mtop - mheight) < obj.Height Then
            If mtop > obj.Height Then
                obj.Top = mtop - obj.Height
            Else
                obj.Top = sh / 2 - obj.Height / 2
            End If

        End If

    Else
        ' In the two side cases the tops line up, unless that would bring obj's bottom within 40
        ' pixels of the screen's bottom; then obj is raised to end there. On a screen 1080 high
        ' with mtop 700 and obj 400 high, 380 is not over 440, so Top becomes 640.
        If (sh - mtop) > (obj.Height + 40) Then
            obj.Top = mtop

        Else

            obj.Top = sh - obj.Height - 40

        End If
    End If

End Sub
Public Function chg(ByVal rmsg As String) As String
    Dim i As Integer
    Dim j As String
    Dim mstr As String
    Dim k As Integer
    Dim mstr1 As String
    mstr = rmsg
    k = Len(mstr)
    ' Assigning k / 4 to an Integer rounds half to even, and the text is then cut to whole groups
    ' of four: a length of 8 gives 2 groups, while 6 gives 1.5, which rounds to 2 and is then
    ' reduced to 1.
    i = k / 4
    If k = i * 4 Then
        i = i
        mstr = Left(mstr, i * 4)
    Else
        i = i - 1
        mstr = Left(mstr, i * 4)
    End If
    mstr1 = ""
    For k = 1 To i
        ' Each group is read as a hex number and turned into one character: "00410042" gives
        ' ChrW(&H41) and ChrW(&H42), which is "AB".
        j = "&H" + Mid(mstr, (k - 1) * 4 + 1, 4)
        mstr1 = mstr1 + ChrW(Val(j))
    Next k
    chg = mstr1
End Function
Public Function ascg(ByVal smsg As String) As String
    Dim i As Integer
    Dim k As Integer
    Dim mstr As String
    Dim ms As String
    Dim j As Integer
    i = Len(smsg)
    mstr = ""
    For k = 1 To i
        j = AscW(Mid(smsg, k, 1))
        ' Codes below 127 get "00" in front, so 'A' (65, hex 41) becomes "0041", while a code such
        ' as &H4E2D gives "4E2D" as it is; in these cases chg reads the result back to the same
        ' text.
        If Math.Abs(j) < 127 Then
            ms = "00" & Hex(j)
        Else
            ms = Hex(j)
        End If
        mstr = mstr + ms
    Next k
    ascg = Trim(mstr)

End Function
Public Sub setprocessstatus(ByVal lx As Integer)
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tsql As String
    tcm = New System.Data.OleDb.OleDbCommand()
    ' Sets stopme to 0 or 1 on every row of xt_stop; any other lx leaves tsql unset, and the
    ' failed command is ignored.
    If lx = 0 Then
        tsql = "update xt_stop set stopme=0"
    End If
    If lx = 1 Then
        tsql = "update xt_stop set stopme=1"
    End If
    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tcm.ExecuteNonQuery()
         
    Catch ex As Exception

    End Try
End Sub
Public Function getprocessstatus() As Integer
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String = "select * from xt_stop "
    tcm = New System.Data.OleDb.OleDbCommand()

    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tdtr = tcm.ExecuteReader()
        ' Returns stopme from the first row. An empty table gets a row with 0, and 0 is returned,
        ' so setprocessstatus then has a row to update. The reader is closed before the insert
        ' because the shared connection cannot run a command while a reader is open.
        If tdtr.HasRows Then
            tdtr.Read()
            getprocessstatus = tdtr("stopme")
            tdtr.Close()
        Else
            tdtr.Close()
            tcm.CommandText = "insert into xt_stop(stopme) values(0)"
            tcm.ExecuteNonQuery()
            getprocessstatus = 0
        End If
    Catch ex As Exception

    End Try
End Function

Public Function getlxrxx(ByVal sjhm As String) As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    Dim ts As String = ""
    tcm = New System.Data.OleDb.OleDbCommand()
    ' Two fixed numbers get a fixed label first; a matching bm_lxdw row with a non-empty field
    ' replaces it.
    If sjhm = "19900000001" Or sjhm = "19900000002" Then
        ts = "软件开发人员"
    End If
    If sjklx = "sql" Then tsql = "select isnull(dwmc,'') as dwmc,isnull(dwlxr,'') as dwlxr from bm_lxdw  where lxrsj=?"
    If sjklx = "access" Then tsql = "select iif(isnull(dwmc),'',dwmc) as dwmc,iif(isnull(dwlxr),'',dwlxr) as dwlxr from bm_lxdw  where lxrsj=?"
    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tcm.Parameters.AddWithValue("?", If(sjhm, ""))
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            tdtr.Read()
            ' dwlxr is tested last, so a non-empty dwlxr wins over dwmc, and dwmc is used only
            ' when dwlxr is empty.
            If tdtr("dwmc") <> "" Then ts = Trim(tdtr("dwmc"))
            If tdtr("dwlxr") <> "" Then ts = Trim(tdtr("dwlxr"))
        End If
        tdtr.Close()
    Catch ex As Exception

    End Try
    getlxrxx = ts
End Function
Public Function getsysdate() As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    
    Dim tdate As DateTime
    ' Returns "ok" when there is nothing to report: always for Access, and for SQL Server whenever
    ' the server clock is not more than two hours ahead.
    getsysdate = "ok"
    tcm = New System.Data.OleDb.OleDbCommand()
    If sjklx = "sql" Then tsql = "select  GETDATE() as d"
    
    If sjklx = "access" Then
        Return getsysdate
    End If


    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            tdtr.Read()
           tdate = Trim(CType(tdtr("d"), String))
        Else
            tdate = Now
        End If
        tdtr.Close()
        ' DateDiff counts hour boundaries from local time to server time, so only a server ahead
        ' by three or more of them returns its time: local 10:00 and server 13:30 give 3. A server
        ' that is behind gives a negative count, and the result is "ok".
        If DateDiff("h", Now, tdate) > 2 Then
            getsysdate = Format(tdate, "yyyy-MM-dd HH:mm:ss")
        End If
    Catch ex As Exception
        MsgBox(ex.ToString)
    End Try

End Function

Public Function getqzryxx(ByVal qzmc As String) As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    tcm = New System.Data.OleDb.OleDbCommand()
    Try
        tsql = "select qz from bm_qz where  qzmc=?"
        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tcm.Parameters.AddWithValue("?", If(qzmc, ""))
        tdtr = tcm.ExecuteReader()
        ' Gives the qz value for a qzmc, or "" when none matches or an error occurs.
        If tdtr.HasRows Then
            tdtr.Read()
            getqzryxx = tdtr("qz")
        Else
            getqzryxx = ""
        End If

        tdtr.Close()
    Catch ex As Exception
        getqzryxx = ""
    End Try
End Function
''' <summary>
''' lx 1 finds the phone number by operator name. lx 2 finds the operator name by phone number,
''' aliased as sjhm so one read serves both. Both dialects read bm_czy.
''' </summary>
Public Function getczytel(ByVal czyhzmc As String, ByVal lx As Integer) As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    Dim tsjhm As String = ""
    tcm = New System.Data.OleDb.OleDbCommand()
    ' Any other lx leaves tsql unset, so the command fails and the result stays empty.
    If lx = 1 Then
        If sjklx = "sql" Then tsql = "select isnull(sjhm,'') as sjhm from bm_czy  where czy=?"
        If sjklx = "access" Then tsql = "select iif(isnull(sjhm),'',sjhm) as sjhm  from bm_czy  where czy=?"
    End If
    If lx = 2 Then
        If sjklx = "sql" Then tsql = "select isnull(czy,'') as sjhm from bm_czy  where sjhm=?"
        If sjklx = "access" Then tsql = "select iif(isnull(czy),'',czy) as sjhm  from bm_czy  where sjhm=?"
    End If

    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tcm.Parameters.AddWithValue("?", If(czyhzmc, ""))
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            tdtr.Read()
            ' The value is trimmed before it is returned; no row, an empty value or an error gives
            ' "".
            If tdtr("sjhm") <> "" Then tsjhm = Trim(tdtr("sjhm"))
        End If
        tdtr.Close()
    Catch ex As Exception

    End Try
    getczytel = tsjhm
End Function
''' <summary>
''' The time parts are zero-padded, so the number's length is fixed.
''' </summary>
Public Function getcurswbh() As String
    Dim tmst As String
    Dim dateValue As Date
    dateValue = Now
    ' Gives "SWBH" plus 17 digits, 21 characters in all; two calls within the same millisecond
    ' return the same number.
    tmst = "SWBH" + dateValue.ToString("yyyyMMddHHmmssfff")
    getcurswbh = tmst
End Function

Public Function getswblqk(ByVal tswbh As String) As String
    Dim tstr As String = ""
    Dim tcm As System.Data.OleDb.OleDbCommand
        
    Dim tsqlstr As String
    tcm = New System.Data.OleDb.OleDbCommand()
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Try
        conntosql()
        tcm.Connection = oleDbConnection1
        ' Lists only records whose zfrq lies after the database's current time, in xh order,
        ' joined to bm_czy for the operator's name.
        If sjklx = "sql" Then tsqlstr = "select b.xh,b.czrq,a.czy,b.blqk   from bm_czy a,dj_swblqkb b where b.zfrq>getdate() and a.czybm=b.czybm and b.swbh = ? order by b.xh"
        If sjklx = "access" Then tsqlstr = "select b.xh,b.czrq,a.czy,b.blqk   from bm_czy a,dj_swblqkb b where b.zfrq>now and a.czybm=b.czybm and b.swbh = ?  order by b.xh"
        tcm.CommandText = tsqlstr
        tcm.Parameters.AddWithValue("?", If(tswbh, ""))
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then

            While tdtr.Read()
                ' Each record adds the heading "#  czy  #  czrq", then blqk, then a blank line; no
                ' records, or an error, give "".
                tstr = tstr & "#  " & tdtr("czy") & "  #  " & tdtr("czrq") & vbCrLf & tdtr("blqk") & vbCrLf & vbCrLf
            End While
        End If
        tdtr.Close()

    Catch ex As Exception

    End Try
    getswblqk = tstr
End Function
Public Function getswlxxx(ByVal lxid As Integer, ByVal lx As Integer) As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String
    Dim tstr As String = ""
    tcm = New System.Data.OleDb.OleDbCommand()
    getswlxxx = ""

    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = "select * from bm_swlx  where lxid=" & lxid
        tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            tdtr.Read()
            ' lx 1 gives lxid and swlx joined by a hyphen, such as "2-X", lx 2 the trimmed swlx
            ' and lx 3 qybj; any other lx, no row or an error gives "".
            If lx = 1 Then
                tstr = Trim(Str(tdtr("lxid"))) + "-" + tdtr("swlx")
                getswlxxx = tstr
            End If
            If lx = 2 Then

                getswlxxx = Trim(tdtr("swlx"))
            End If
            If lx = 3 Then

                getswlxxx = Trim(Str(tdtr("qybj")))
            End If
        End If
        tdtr.Close()
    Catch ex As Exception

    End Try
End Function
Public Function getmaxswlxid() As Integer
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String = "select lxid from bm_swlx order by lxid desc"
    tcm = New System.Data.OleDb.OleDbCommand()

    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tdtr = tcm.ExecuteReader()
        ' Highest lxid plus one; 1 for an empty table and 0 on error.
        If tdtr.HasRows Then
            tdtr.Read()
            getmaxswlxid = tdtr("lxid") + 1
        Else
            getmaxswlxid = 1
        End If

        tdtr.Close()
    Catch ex As Exception

    End Try
End Function
Public Function getmaxroleid() As Integer
    Dim tcm As System.Data.OleDb.OleDbCommand
    Dim tdtr As System.Data.OleDb.OleDbDataReader
    Dim tsql As String = "select rid from xt_role order by rid desc"
    tcm = New System.Data.OleDb.OleDbCommand()

    Try

        conntosql()
        tcm.Connection = oleDbConnection1
        tcm.CommandText = tsql
        tdtr = tcm.ExecuteReader()
        ' Highest rid plus one; 1 for an empty table and 0 on error.
        If tdtr.HasRows Then
            tdtr.Read()
            getmaxroleid = tdtr("rid") + 1
        Else
            getmaxroleid = 1
        End If

        tdtr.Close()
    Catch ex As Exception

    End Try
End Function
Public Function getrolenamebyid(ByVal lxid As Integer) As String
    Dim tcm As System.Data.OleDb.OleDbCommand
    
    
    tcm = New System.Data.OleDb.OleDbCommand()
    getrolenamebyid = ""
    Try
        conntosql()
        tcm.Connection = oleDbConnection1
        ' The trimmed rname of the role whose rid is lxid, or "" when there is none or on error.
        tcm.CommandText = "select * from xt_role  where rid=" & lxid
        Dim tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            tdtr.Read()
            getrolenamebyid = Trim(tdtr("rname"))
        End If
        tdtr.Close()
    Catch ex As Exception

    End Try
End Function
Public Function getroleidbyname(ByVal rname As String) As Integer
    Dim tcm As System.Data.OleDb.OleDbCommand
    getroleidbyname = 0
    tcm = New System.Data.OleDb.OleDbCommand()
    Try
        conntosql()
        tcm.Connection = oleDbConnection1
        ' The rid of the first role named rname, or 0 when none matches or on error.
        tcm.CommandText = "select * from xt_role  where rname=?"
        tcm.Parameters.AddWithValue("?", If(rname, ""))
        Dim tdtr = tcm.ExecuteReader()
        If tdtr.HasRows Then
            tdtr.Read()
            getroleidbyname = tdtr("rid")
        End If
        tdtr.Close()
    Catch ex As Exception

    End Try
End Function
''' <summary>
''' Each PrintPage handler calls this first. On a printer's page under Mono, lines and images take
''' hundredths of an inch, but strings are placed in points and drawn 100/72 the preview's size. In
''' points scaled by 0.72 all land where the preview has them, at its size. The scale is set, not
''' multiplied: Mono gives every page of a print the same Graphics. Preview and Windows stay as they are.
''' </summary>
Public Sub setprnunit(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
    ' Mono's MonthCalendar, made by each DateTimePicker, sets NoWrap on the one shared GenericTypographic
    ' format, with which the task sheet's boxes are drawn; they wrap again, on the preview too.
    StringFormat.GenericTypographic.FormatFlags = StringFormat.GenericTypographic.FormatFlags And Not StringFormatFlags.NoWrap
    ' Only a real printer page under Mono goes on from here, and the test for Mono is whether the
    ' Mono.Runtime type can be found.
    If Type.GetType("Mono.Runtime") Is Nothing OrElse CType(sender, Printing.PrintDocument).PrintController.IsPreview Then Exit Sub
    e.Graphics.PageUnit = GraphicsUnit.Point
    ' A point is 1/72 inch, so under the 0.72 scale a coordinate of 100 becomes 72 points, which
    ' is one inch, just as 100 hundredths is in the preview.
    e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
End Sub
''' <summary>
''' Shows the grid's rows from the given one, for the arrows of hydjlist, hydjlist2 and dxjsjk. Mono's grid does
''' not scroll to FirstDisplayedScrollingRowIndex, only to show its current cell: from the top, the row
''' that ends such a view is made current, in the first visible column, and no row stays selected. A new
''' binding shows the top but keeps the scroll bar's old place, so the bottom row is shown first.
''' </summary>
Public Sub showfromrow(ByVal grid As DataGridView, ByVal first As Integer)
    ' last is the bottom row of the view that is wanted, cut off at the grid's end: first 10, with
    ' 15 rows shown in a 100-row grid, gives 24, while first 95 gives 99.
    Dim last As Integer = Math.Min(first + grid.DisplayedRowCount(False), grid.Rows.Count) - 1
    ' Needs at least one row and one visible column; First throws when no column is visible.
    Dim col As Integer = grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index
    ' Order matters: the bottom row resets the scroll bar after a new binding, row 0 puts the view
    ' at the top, and only then does moving to last scroll down just far enough.
    grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(col)
    grid.CurrentCell = grid.Rows(0).Cells(col)
    grid.CurrentCell = grid.Rows(last).Cells(col)
    ' Setting CurrentCell selects that cell, so the selection is cleared afterwards.
    grid.ClearSelection()
End Sub
''' <summary>
''' Sets FirstDisplayedScrollingRowIndex to the row that the grid really shows at the top, before an arrow
''' moves from it. Mono only stores that index: a new binding or the wheel moves the view, not the index.
''' </summary>
Public Sub findtoprow(ByVal grid As DataGridView)
    ' Takes the first row with a visible height as the top; if no row is shown, the index stays as
    ' it was.
    For i As Integer = 0 To grid.Rows.Count - 1
        If grid.GetRowDisplayRectangle(i, False).Height > 0 Then grid.FirstDisplayedScrollingRowIndex = i : Exit Sub
    Next
End Sub
End Module

' The maker's shared library pelnodexModCommon (also named cspModCommon), written for the module: the
' globals the host fills (myCon, WSREC, WKSREC, BaseListR, paths, computer), the database helpers over
' myCon and the text, date, setting, log and access helpers the module's files call.
Imports System.IO
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports pelnodexVarSetup.clsVarSetup

Namespace Global.pelnodexModCommon

    Partial Public Module modCommon

        '** Filled by the host program before the module is called.
        Public myCon As MySqlConnection
        Public WSREC As SuRec
        Public WKSREC() As KwaSuRec
        Public BaseListR As New BaseListRecord
        Public BasePath As String = ""
        Public APPPATH As String = ""
        Public COMNAME As String = Environment.MachineName
        Public COMIP As String = LocalIp()
        ''' <summary>The logged-in user's name, written as the user of saved rows; the host sets it.</summary>
        Public USERNAME As String = ""

        ''' <summary>The key of the resident-number columns (Encryptsql/Decryptsql); the host sets it from its settings.</summary>
        Public EncKey As String = ""

        Private Function LocalIp() As String
            Try
                For Each a In Net.Dns.GetHostAddresses(Net.Dns.GetHostName())
                    If a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then Return a.ToString()
                Next
            Catch
            End Try
            Return "127.0.0.1"
        End Function

#Region "Database"

        Private Sub SqlError(ex As Exception, sql As String)
            Console.Error.WriteLine("SQL error: " & ex.Message & vbLf & sql)
        End Sub

        Private Sub UseDb(con As MySqlConnection, db As String)
            If con.State <> ConnectionState.Open Then con.Open()
            If db <> "" AndAlso Not String.Equals(con.Database, db, StringComparison.OrdinalIgnoreCase) Then con.ChangeDatabase(db)
        End Sub

        ''' <summary>Runs the query in database db and returns its rows; an empty table when it fails.</summary>
        Public Function My_SELECT(con As MySqlConnection, sql As String, Optional db As String = "") As DataTable
            Return FillTable(Function()
                                 UseDb(con, db)
                                 Return New MySqlCommand(sql, con)
                             End Function, sql)
        End Function

        ''' <summary>The rows of the command that make gives; an empty table (the error logged) when it fails.</summary>
        Private Function FillTable(make As Func(Of MySqlCommand), sql As String) As DataTable
            Dim dt As New DataTable
            Try
                Using da As New MySqlDataAdapter(make())
                    da.Fill(dt)
                End Using
            Catch ex As MySqlException
                SqlError(ex, sql)
            End Try
            Return dt
        End Function

        ''' <summary>Runs the statement in database db: the rows affected (-1 when it fails); LastID gets the new AUTO_INCREMENT key.</summary>
        Public Function My_EXECUTE(con As MySqlConnection, sql As String, Optional db As String = "", Optional ByRef LastID As Long = 0) As Integer
            Try
                UseDb(con, db)
                Using cmd As New MySqlCommand(sql, con)
                    My_EXECUTE = cmd.ExecuteNonQuery()
                    LastID = cmd.LastInsertedId
                End Using
            Catch ex As MySqlException
                SqlError(ex, sql)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' A reader over the query's rows. It runs on its own connection (a clone of con), so an open
        ''' reader never blocks myCon; closing the reader closes that connection.
        ''' </summary>
        Public Function MyReader(con As MySqlConnection, sql As String, Optional db As String = "") As MySqlDataReader
            Dim c As MySqlConnection = con.Clone()
            c.Open()
            Try
                If db <> "" Then c.ChangeDatabase(db)
                Return New MySqlCommand(sql, c).ExecuteReader(CommandBehavior.CloseConnection)
            Catch ex As MySqlException
                SqlError(ex, sql)
                If c.State <> ConnectionState.Open Then c.Open()
                Return New MySqlCommand("SELECT NULL LIMIT 0", c).ExecuteReader(CommandBehavior.CloseConnection)
            End Try
        End Function

        ''' <summary>A command on con whose @name parameters are the properties of param (an anonymous object).</summary>
        Private Function DpCommand(con As MySqlConnection, sql As String, param As Object, db As String) As MySqlCommand
            UseDb(con, db)
            Dim cmd As New MySqlCommand(sql, con)
            If param IsNot Nothing Then
                For Each p In param.GetType().GetProperties()
                    cmd.Parameters.AddWithValue("@" & p.Name, If(p.GetValue(param), DBNull.Value))
                Next
            End If
            Return cmd
        End Function

        Private Function DpTable(con As MySqlConnection, sql As String, param As Object, db As String) As DataTable
            Return FillTable(Function() DpCommand(con, sql, param, db), sql)
        End Function

        ''' <summary>
        ''' One row as a T: a simple T takes the first column; a class takes each column in the property or
        ''' field of its name without the table prefix (jyr_jrauto -> JrAuto), case ignored.
        ''' </summary>
        Friend Function DpMap(Of T)(r As DataRow) As T
            Dim tp As Type = GetType(T)
            Dim u As Type = If(Nullable.GetUnderlyingType(tp), tp)
            If u.IsPrimitive OrElse u Is GetType(String) OrElse u Is GetType(Decimal) OrElse u Is GetType(Date) Then
                If IsDBNull(r(0)) Then Return Nothing
                Return CTypeDynamic(r(0), u)
            End If
            Dim o As Object = Activator.CreateInstance(tp)
            Const flags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase
            For Each col As DataColumn In r.Table.Columns
                Dim v As Object = r(col)
                If IsDBNull(v) Then Continue For
                Dim name As String = col.ColumnName
                If name.Contains("_") Then name = name.Substring(name.IndexOf("_"c) + 1)
                Dim p = tp.GetProperty(name, flags)
                If p IsNot Nothing AndAlso p.CanWrite Then
                    p.SetValue(o, CTypeDynamic(v, If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)))
                    Continue For
                End If
                Dim f = tp.GetField(name, flags)
                If f IsNot Nothing Then f.SetValue(o, CTypeDynamic(v, If(Nullable.GetUnderlyingType(f.FieldType), f.FieldType)))
            Next
            Return DirectCast(o, T)
        End Function

        Public Function DpQuery(Of T)(con As MySqlConnection, sql As String, Optional param As Object = Nothing, Optional db As String = "") As List(Of T)
            Return DpTable(con, sql, param, db).Rows.Cast(Of DataRow).Select(Function(r) DpMap(Of T)(r)).ToList()
        End Function

        ''' <summary>The first row as a T; Nothing (False, 0) when there is none.</summary>
        Public Function DpQueryFirst(Of T)(con As MySqlConnection, sql As String, Optional param As Object = Nothing, Optional db As String = "") As T
            Dim dt As DataTable = DpTable(con, sql, param, db)
            If dt.Rows.Count = 0 Then Return Nothing
            Return DpMap(Of T)(dt.Rows(0))
        End Function

        Public Function DpExecute(con As MySqlConnection, sql As String, Optional param As Object = Nothing, Optional db As String = "") As Integer
            Try
                Using cmd = DpCommand(con, sql, param, db)
                    Return cmd.ExecuteNonQuery()
                End Using
            Catch ex As MySqlException
                SqlError(ex, sql)
                Return -1
            End Try

        End Function

        ''' <summary>A command on myCon with the @name parameters given as name, value pairs.</summary>
        Friend Function Cmd(sql As String, ParamArray nameValues() As Object) As MySqlCommand
            If myCon.State <> ConnectionState.Open Then myCon.Open()
            Dim c As New MySqlCommand(sql, myCon)
            For i As Integer = 0 To nameValues.Length - 2 Step 2
                c.Parameters.AddWithValue(CStr(nameValues(i)), If(nameValues(i + 1), ""))
            Next
            Return c
        End Function

        ''' <summary>The first column of the first row as text; "" when there is none.</summary>
        Friend Function CmdScalar(sql As String, ParamArray nameValues() As Object) As String
            Dim dt = CmdTable(sql, nameValues)
            If dt.Rows.Count = 0 Then Return ""
            Return Trim(dt.Rows(0)(0) & "")
        End Function

        ''' <summary>The rows of the query; an empty table when it fails.</summary>
        Friend Function CmdTable(sql As String, ParamArray nameValues() As Object) As DataTable
            Return FillTable(Function() Cmd(sql, nameValues), sql)
        End Function

        ''' <summary>Runs the statement: the new AUTO_INCREMENT key (-1 when it fails).</summary>
        Friend Function CmdExecute(sql As String, ParamArray nameValues() As Object) As Long
            Try
                Using c = Cmd(sql, nameValues)
                    c.ExecuteNonQuery()
                    Return c.LastInsertedId
                End Using
            Catch ex As MySqlException
                SqlError(ex, sql)
                Return -1
            End Try
        End Function

        Private Function Q(name As String) As String
            Return "`" & Replace(name, "`", "") & "`"
        End Function

        ''' <summary>
        ''' Creates table tbl in database db when it is missing, from its prototype in the template
        ''' database: jy202612 LIKE template.jy (the name without its trailing digits). With no template
        ''' the table is a base table the schema ships, and nothing is created.
        ''' </summary>
        Public Function TableCreate(con As MySqlConnection, template As String, db As String, tbl As String) As Boolean
            If TableManagement.Instance.Exists(db, tbl) Then Return True
            If Trim(template) = "" Then Return False
            Dim proto As String = Regex.Replace(tbl, "\d+$", "")
            If My_EXECUTE(con, "CREATE TABLE IF NOT EXISTS " & Q(db) & "." & Q(tbl) & " LIKE " & Q(template) & "." & Q(proto)) < 0 Then Return False
            TableManagement.Instance.Add(db, tbl)
            Return True
        End Function

        ''' <summary>Creates each table of the list as above; a record with IsView makes a view over its ViewSource.</summary>
        Public Sub TableCreate(con As MySqlConnection, tables As List(Of CreateTableRecord))
            For Each t In tables
                If t.IsView Then
                    If Not TableManagement.Instance.Exists(t.DbName, t.TableName) AndAlso
                       My_EXECUTE(con, "CREATE OR REPLACE VIEW " & Q(t.DbName) & "." & Q(t.TableName) & " AS SELECT * FROM " & t.ViewSource) >= 0 Then
                        TableManagement.Instance.Add(t.DbName, t.TableName)
                    End If
                Else
                    TableCreate(con, t.TemplateDb, t.DbName, t.TableName)
                End If
            Next
        End Sub

        Public Function TableExist(con As MySqlConnection, gubun As String, db As String, tbl As String, Optional msgShow As Boolean = False) As Boolean
            TableExist = TableManagement.Instance.Exists(db, tbl)
            If Not TableExist AndAlso msgShow Then Msg(db & "." & tbl & " 테이블이 없습니다.!!")
        End Function

        ''' <summary>The "col = VALUES(col), ..." list of every column of db.tbl, for ON DUPLICATE KEY UPDATE.</summary>
        Public Function DuplicateStringSeek(con As MySqlConnection, db As String, tbl As String) As String
            Dim dt = CmdTable("SELECT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = @db AND TABLE_NAME = @tbl ORDER BY ORDINAL_POSITION", "@db", db, "@tbl", tbl)
            Return Join(dt.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " = VALUES(" & r(0) & ")").ToArray(), ", ")
        End Function

        ''' <summary>The database server's time, yyyyMMddHHmmss.</summary>
        Public Function ServerTimeSeek() As String
            Return CmdScalar("SELECT DATE_FORMAT(NOW(), '%Y%m%d%H%i%s')")
        End Function

#End Region

#Region "Resident numbers"

        ''' <summary>The SQL expression that stores value encrypted: HEX(AES_ENCRYPT(value, key)).</summary>
        Public Function Encryptsql(value As String) As String
            Return "HEX(AES_ENCRYPT('" & MySqlHelper.EscapeString(value & "") & "', '" & MySqlHelper.EscapeString(EncKey) & "'))"
        End Function

        ''' <summary>The select item giving column col decrypted under alias; a value stored in plain text is returned as it is.</summary>
        Public Function Decryptsql(col As String, aliasName As String) As String
            Return "IFNULL(CAST(AES_DECRYPT(UNHEX(" & col & "), '" & MySqlHelper.EscapeString(EncKey) & "') AS CHAR), " & col & ") AS " & aliasName
        End Function

        ''' <summary>The resident number of a row read through Decryptsql: the database has already decrypted it, whatever its enctype.</summary>
        Public Function DecryptValue(value As String, encType As String) As String
            Return Trim(value & "")
        End Function

#End Region

#Region "Text"

        ''' <summary>A yyyyMMdd date as yyyy-MM-dd; anything else trimmed as it is.</summary>
        Public Function Dtrim(value As Object) As String
            Dim s As String = Trim(value & "")
            If s.Length = 8 AndAlso IsNumeric(s) Then Return Left(s, 4) & "-" & Mid(s, 5, 2) & "-" & Right(s, 2)
            Return s
        End Function

        ''' <summary>A date as yyyyMMdd: the separators of yyyy-MM-dd (or yyyy/MM/dd) removed.</summary>
        Public Function Mtrim(value As Object) As String
            Return Replace(Replace(Replace(Trim(value & ""), "-", ""), "/", ""), ".", "")
        End Function

        ''' <summary>A HHmm (HHmmss) time as HH:mm (HH:mm:ss).</summary>
        Public Function Ttrim(value As Object) As String
            Dim s As String = Trim(value & "")
            If IsNumeric(s) AndAlso (s.Length = 4 OrElse s.Length = 6) Then
                Return Left(s, 2) & ":" & Mid(s, 3, 2) & If(s.Length = 6, ":" & Right(s, 2), "")
            End If
            Return s
        End Function

        ''' <summary>Val of a text that may be Nothing or hold thousands separators.</summary>
        Public Function myVal(value As Object) As Double
            Return Val(Replace(Trim(value & ""), ",", ""))
        End Function

        ''' <summary>
        ''' The text made safe to place in a quoted SQL literal of the code's own SQL: Nothing becomes "",
        ''' a quote becomes ` and a backslash ￦ (as a Korean keyboard shows it); NUL characters go.
        ''' </summary>
        Public Function GetStr(value As Object, Optional kind As Integer = 0) As String
            Return Replace(Replace(Replace(value & "", vbNullChar, ""), "'", "`"), "\", "￦")
        End Function

        ''' <summary>The text escaped for a quoted SQL literal.</summary>
        Public Function SqlStr(value As Object, Optional kind As Integer = 0) As String
            Return MySqlHelper.EscapeString(value & "")
        End Function

        ''' <summary>A number kept in text, shown with fmt (e.g. 0000년 00월 00일); other text unchanged.</summary>
        Public Function sFormat(value As Object, fmt As String) As String
            Dim s As String = Trim(value & "")
            If IsNumeric(s) Then Return Format(Val(s), fmt)
            Return s
        End Function

        ''' <summary>A numeric code without leading zeros or separators ("007" -> "7"); other text unchanged.</summary>
        Public Function NumFormat(value As Object) As String
            Dim s As String = Replace(Trim(value & ""), ",", "")
            If IsNumeric(s) Then Return CStr(Val(s))
            Return s
        End Function

        ''' <summary>The length in bytes of the Korean code page: a character outside ASCII counts 2.</summary>
        Public Function HLen(value As Object) As Integer
            For Each c As Char In value & ""
                HLen += If(AscW(c) > 127, 2, 1)
            Next
        End Function

        ''' <summary>value rounded half away from zero to digits places (cut: truncated instead).</summary>
        Public Function RoundD(value As Double, digits As Integer, Optional cut As Boolean = False, Optional fmt As String = "") As Double
            If cut Then Return Math.Truncate(value * 10 ^ digits) / 10 ^ digits
            Return Math.Round(value, digits, MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>The number of days of the month.</summary>
        Public Function NalsuGaesan2(year As Integer, month As Integer) As Integer
            Return Date.DaysInMonth(year, month)
        End Function

#End Region

#Region "Messages and processes"

        ''' <summary>A message box; icon is a MsgIcon or a MessageBoxIcon; "" caption shows the program's title.</summary>
        Public Function Msg(text As String, Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional icon As MsgIcon = MsgIcon.Information, Optional caption As String = "") As DialogResult
            Dim mi As MessageBoxIcon
            Select Case CInt(icon)
                Case MsgIcon.Information, MessageBoxIcon.Information : mi = MessageBoxIcon.Information
                Case MsgIcon.Question, MessageBoxIcon.Question : mi = MessageBoxIcon.Question
                Case MsgIcon.Exclamation, MessageBoxIcon.Exclamation : mi = MessageBoxIcon.Exclamation
                Case MsgIcon.Critical, MessageBoxIcon.Error : mi = MessageBoxIcon.Error
                Case Else : mi = MessageBoxIcon.None
            End Select
            Return MessageBox.Show(text, If(caption = "", "병동등록", caption), buttons, mi)
        End Function

        ''' <summary>Starts a program; False when it cannot be started.</summary>
        Public Function ProcStart(fileName As String, arguments As String, style As ProcessWindowStyle) As Boolean
            Try
                Process.Start(New ProcessStartInfo(fileName, arguments) With {.WindowStyle = style})
                Return True
            Catch ex As Exception
                Console.Error.WriteLine(fileName & ": " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' An object of the named class of one of the maker's other modules. The class is looked up among
        ''' the loaded assemblies by its name, then in the DLL of that name beside the program.
        ''' </summary>
        Public Function DllReflection(dllName As String, className As String) As Object
            Dim t As Type = FindClass(className)
            If t Is Nothing Then
                Dim file As String = Path.Combine(If(APPPATH = "", AppDomain.CurrentDomain.BaseDirectory, APPPATH), dllName)
                If IO.File.Exists(file) Then
                    t = Reflection.Assembly.LoadFrom(file).GetTypes().FirstOrDefault(Function(x) String.Equals(x.Name, className, StringComparison.OrdinalIgnoreCase))
                End If
            End If
            If t Is Nothing Then
                Msg(dllName & " 에서 " & className & " 을(를) 찾을 수 없습니다.!!", MessageBoxButtons.OK, MsgIcon.Critical)
                Return Nothing
            End If
            Return Activator.CreateInstance(t)
        End Function

        Public Function DllRef(dllName As String, className As String) As Object
            Return DllReflection(dllName, className)
        End Function

        Private Function FindClass(className As String) As Type
            Dim own As Reflection.Assembly = GetType(modCommon).Assembly
            For Each a In {own}.Concat(AppDomain.CurrentDomain.GetAssemblies().Where(Function(x) x IsNot own))

                If a.IsDynamic Then Continue For
                Dim types() As Type
                Try
                    types = a.GetTypes()
                Catch ex As Reflection.ReflectionTypeLoadException
                    types = ex.Types.Where(Function(x) x IsNot Nothing).ToArray()
                End Try
                Dim t = types.FirstOrDefault(Function(x) x.IsClass AndAlso String.Equals(x.Name, className, StringComparison.OrdinalIgnoreCase))
                If t IsNot Nothing Then Return t
            Next
            Return Nothing
        End Function

#End Region

#Region "Settings"

        Private Function IniPath(file As String) As String
            Return file.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        ''' <summary>The value of key in [section] of the INI file; "" when missing.</summary>
        Public Function IniFile_Read(file As String, section As String, key As String) As String
            file = IniPath(file)
            If Not IO.File.Exists(file) Then Return ""
            Dim inSection As Boolean = False
            For Each line In IO.File.ReadAllLines(file)
                Dim l As String = Trim(line)
                If l.StartsWith("[") AndAlso l.EndsWith("]") Then
                    inSection = String.Equals(Mid(l, 2, l.Length - 2), section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso l.Contains("=") AndAlso Not l.StartsWith(";") Then
                    If String.Equals(Trim(l.Substring(0, l.IndexOf("="c))), key, StringComparison.OrdinalIgnoreCase) Then
                        Return Trim(l.Substring(l.IndexOf("="c) + 1))
                    End If
                End If
            Next
            Return ""
        End Function

        ''' <summary>Sets key in [section] of the INI file, creating the file, section or key as needed.</summary>
        Public Sub IniFile_Write(file As String, section As String, key As String, value As String)
            file = IniPath(file)
            Dim lines As New List(Of String)
            If IO.File.Exists(file) Then lines.AddRange(IO.File.ReadAllLines(file))
            Dim start As Integer = lines.FindIndex(Function(l) String.Equals(Trim(l), "[" & section & "]", StringComparison.OrdinalIgnoreCase))
            If start < 0 Then
                lines.Add("[" & section & "]")
                lines.Add(key & "=" & value)
            Else
                Dim i As Integer = start + 1
                Do While i < lines.Count AndAlso Not Trim(lines(i)).StartsWith("[")
                    If lines(i).Contains("=") AndAlso String.Equals(Trim(lines(i).Substring(0, lines(i).IndexOf("="c))), key, StringComparison.OrdinalIgnoreCase) Then
                        lines(i) = key & "=" & value
                        Exit Do
                    End If
                    i += 1
                Loop
                If i = lines.Count OrElse Trim(lines(i)).StartsWith("[") Then lines.Insert(i, key & "=" & value)
            End If
            Dim dir As String = Path.GetDirectoryName(Path.GetFullPath(file))
            If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
            IO.File.WriteAllLines(file, lines)
        End Sub

        ''' <summary>This computer's setting gubun/code (clientsetup); "" when not set.</summary>
        Public Function clientSetupRead(gubun As String, code As String) As String
            Return CmdScalar("SELECT cs_value FROM " & WSREC.DBDir & ".clientsetup WHERE cs_computer = @com AND cs_gubun = @gubun AND cs_code = @code",
                             "@com", COMNAME, "@gubun", gubun, "@code", code)
        End Function

        Public Sub clientSetupSave(gubun As String, code As String, value As String)
            CmdExecute("INSERT INTO " & WSREC.DBDir & ".clientsetup (cs_computer, cs_gubun, cs_code, cs_value) VALUES (@com, @gubun, @code, @value) " &
                       "ON DUPLICATE KEY UPDATE cs_value = VALUES(cs_value)", "@com", COMNAME, "@gubun", gubun, "@code", code, "@value", value)
        End Sub

        ''' <summary>The site's server setting gubun/code (serversetup); "" when not set.</summary>
        Public Function ServerSetupRead(gubun As String, code As String) As String
            Return CmdScalar("SELECT ss_value FROM " & WSREC.DBDir & ".serversetup WHERE ss_gubun = @gubun AND ss_code = @code", "@gubun", gubun, "@code", code)
        End Function

        ''' <summary>Fills BaseListR from the baselist table.</summary>
        Public Sub BaseListDataRead()
            BaseListR = BaseListRecord.Read()
        End Sub

        ''' <summary>Restores the sizes ControlsSize_MakeCollection kept ("name|width|height"; the form's entry also its state).</summary>
        Public Sub ControlsSize_Load(frm As Form, sizes As Specialized.StringCollection)
            If sizes Is Nothing Then Return
            For Each entry As String In sizes
                Dim p() As String = entry.Split("|"c)
                If p.Length < 3 Then Continue For
                If p(0) = frm.Name Then
                    If p.Length > 3 AndAlso p(3) = CStr(FormWindowState.Maximized) Then
                        frm.WindowState = FormWindowState.Maximized
                    Else
                        frm.Size = New Size(Val(p(1)), Val(p(2)))
                    End If
                    Continue For
                End If
                For Each c As Control In frm.Controls.Find(p(0), True)
                    Select Case c.Dock
                        Case DockStyle.Left, DockStyle.Right : c.Width = Val(p(1))
                        Case DockStyle.Top, DockStyle.Bottom : c.Height = Val(p(2))
                        Case Else : c.Size = New Size(Val(p(1)), Val(p(2)))
                    End Select
                Next
            Next
        End Sub

        ''' <summary>The form's size and state and the sizes of its docked controls (the ones its splitters resize).</summary>
        Public Sub ControlsSize_MakeCollection(frm As Form, ByRef sizes As Specialized.StringCollection)
            sizes = New Specialized.StringCollection
            sizes.Add(frm.Name & "|" & frm.Width & "|" & frm.Height & "|" & CInt(frm.WindowState))
            AddDockedSizes(frm, sizes)
        End Sub

        Private Sub AddDockedSizes(parent As Control, sizes As Specialized.StringCollection)
            For Each c As Control In parent.Controls
                If c.Name <> "" AndAlso Not TypeOf c Is Splitter AndAlso c.Dock <> DockStyle.None AndAlso c.Dock <> DockStyle.Fill Then
                    sizes.Add(c.Name & "|" & c.Width & "|" & c.Height)
                End If
                AddDockedSizes(c, sizes)
            Next
        End Sub

#End Region

#Region "Grids"

        ''' <summary>
        ''' Sets up column col of a SuperGrid panel: width, header text (also its Name, so cells can be
        ''' read by header), alignment; editKind "2" is a check box column; readOnly False lets it be edited.
        ''' </summary>
        Public Sub SetGrid(panel As DevComponents.DotNetBar.SuperGrid.GridPanel, col As Integer, width As Integer, header As String,
                           align As DevComponents.DotNetBar.SuperGrid.Style.Alignment, editKind As String, colorKind As String, readOnlyColumn As Boolean)
            Dim c = panel.Columns(col)
            c.Name = header
            c.HeaderText = header
            c.Width = width
            c.CellStyles.Default.Alignment = align
            c.ReadOnly = readOnlyColumn
            If editKind = "2" Then c.EditorType = GetType(DevComponents.DotNetBar.SuperGrid.GridCheckBoxXEditControl)
        End Sub

        ''' <summary>Gives every spread of the form the normal arrow cursor.</summary>
        Public Sub SpreadSetCursor(parent As Control)
            For Each c As Control In parent.Controls
                If TypeOf c Is FarPoint.Win.Spread.FpSpread Then c.Cursor = Cursors.Default
                SpreadSetCursor(c)
            Next
        End Sub

#End Region

#Region "Log and access"

        Private Function LogInsert(llAuto As Double, usr As userRecord, program As String, kind As String, kindName As String) As Long
            Return CmdExecute("INSERT INTO " & WSREC.DBDir & ".loginacclog (lal_llauto, lal_date, lal_user, lal_name, lal_computer, lal_computerip, lal_program, lal_kind, lal_kindname) " &
                              "VALUES (@ll, DATE_FORMAT(NOW(), '%Y%m%d%H%i%s'), @user, @name, @com, @ip, @prog, @kind, @kindname)",
                              "@ll", llAuto, "@user", usr.ID, "@name", usr.Name, "@com", COMNAME, "@ip", COMIP, "@prog", program, "@kind", kind, "@kindname", kindName)

        End Function

        ''' <summary>Logs the user's entry into the program (loginacclog); the key of the log row.</summary>
        Public Function LoginLogInsert(usr As userRecord, program As String) As Double
            Return LogInsert(0, usr, program, "1", "로그인")
        End Function

        ''' <summary>Logs the exit that ends the entry logAuto.</summary>
        Public Sub LoginLogInsert_Out(logAuto As Double, usr As userRecord, program As String)
            LogInsert(logAuto, usr, program, "2", "로그아웃")
        End Sub

        ''' <summary>
        ''' Reads the user's rights for the program (userauth) into usr. False, with the message when
        ''' msgShow, when the user may not open it.
        ''' </summary>
        Public Function authReadFromID(ByRef usr As userRecord, program As String, Optional msgShow As Boolean = True) As Boolean
            Dim dt = CmdTable("SELECT ua_select, ua_insert, ua_delete, ua_print FROM " & WSREC.DBDir & ".userauth WHERE ua_id = @id AND ua_program = @prog",
                              "@id", usr.ID, "@prog", program)
            usr.aSelect = "" : usr.aInsert = "" : usr.aDelete = "" : usr.aPrint = ""
            If dt.Rows.Count > 0 Then
                usr.aSelect = Trim(dt.Rows(0)("ua_select") & "")
                usr.aInsert = Trim(dt.Rows(0)("ua_insert") & "")
                usr.aDelete = Trim(dt.Rows(0)("ua_delete") & "")
                usr.aPrint = Trim(dt.Rows(0)("ua_print") & "")
            End If
            If usr.aSelect = "1" Then Return True
            If msgShow Then Msg(usr.Name & "님은 `" & program & "`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, MsgIcon.Information, "")
            Return False
        End Function

#End Region

#Region "Code names"

        ''' <summary>The doctor's name of jinchal on ymd (doctor), into name.</summary>
        Public Sub JinchalMyung(con As MySqlConnection, jinchal As String, ByRef name As String, Optional ymd As String = "")
            name = jinchalName(jinchal, ymd)
        End Sub

        Public Sub jinchalMyungSeek(jinchal As String, ymd As String, ByRef name As String)
            name = jinchalName(jinchal, ymd)
        End Sub

        Private Function jinchalName(jinchal As String, ymd As String) As String
            If Trim(ymd) = "" Then ymd = Format(Now, "yyyyMMdd")
            Return CmdScalar("SELECT doctor_myung FROM " & WSREC.DBDir & ".doctor WHERE doctor_code = @code AND doctor_ymd <= @ymd ORDER BY doctor_ymd DESC LIMIT 1",
                             "@code", jinchal, "@ymd", ymd)
        End Function

        ''' <summary>The name of a usage (yongbup) code (yongbup table).</summary>
        Public Function YongbupNameSeek(con As MySqlConnection, code As String, Optional ymd As String = "", Optional gubun As String = "", Optional hanbang As Boolean = False) As String
            Return CmdScalar("SELECT yong_myung FROM " & WSREC.DBDir & ".yongbup WHERE yong_code = @code", "@code", code)
        End Function


        ''' <summary>The name of the workplace saupKiho (saupkiho); rate gets its reduction rate.</summary>
        Public Function SaupkihoNameSeek(con As MySqlConnection, saupKiho As String, Optional ByRef rate As String = "") As String
            rate = ""
            If Trim(saupKiho) = "" Then Return ""
            Dim dt = CmdTable("SELECT spk_myung, spk_dc FROM " & WSREC.DBDir & ".saupkiho WHERE spk_kiho = @kiho", "@kiho", saupKiho)
            If dt.Rows.Count = 0 Then Return ""
            rate = Trim(dt.Rows(0)("spk_dc") & "")
            Return Trim(dt.Rows(0)("spk_myung") & "")
        End Function

        ''' <summary>The doctor (bsh_jinchal) of the stay chart/ibymd on ymd, from the room history; roomCode gets the room (its first three characters are the ward).</summary>
        Public Function bshJinchalSeek(con As MySqlConnection, chart As String, ibymd As String, ymd As String, ByRef roomCode As String) As String
            Dim dt = CmdTable("SELECT bsh_jinchal, bsh_bscode FROM " & WSREC.DBDir & ".bsh WHERE bsh_chart = @chart AND bsh_ibymd = @ibymd AND bsh_ymd <= @ymd ORDER BY bsh_ymd DESC LIMIT 1",
                              "@chart", chart, "@ibymd", ibymd, "@ymd", ymd)
            If dt.Rows.Count = 0 Then Return ""
            roomCode = Trim(dt.Rows(0)("bsh_bscode") & "")
            Return Trim(dt.Rows(0)("bsh_jinchal") & "")
        End Function

#End Region

    End Module

End Namespace

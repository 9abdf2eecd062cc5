' Loads one stored care-supply message row from the nmessage4 table into a careSupplyRecord and
' reports whether a row was found. Message4Read builds a filtered SELECT from the caller's key
' values, passing each through Message4SqlText before embedding it. It runs the query through
' modCommon.My_SELECT on the shared connection, then copies the first row column by column into
' the record. The per-site setup in WKSREC, indexed by the numeric Saup, decides whether Jinchal
' is part of the filter.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports pelnodexModCommon
Partial Module modDataSeek
    ''' <summary>
    ''' Returns True and a filled careR when a matching row exists; otherwise returns False with
    ''' careR freshly initialized. Saup must convert with CInt, because it indexes WKSREC.
    ''' </summary>
    Public Function Message4Read(ByRef careR As pelnodexCalculateStructure.clsCalculateStructure.careSupplyRecord, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String) As Boolean
        Dim tSQL As String
        Dim tRs As DataTable
        Dim siRec As pelnodexCalculateStructure.clsCalculateStructure.ServiceItmes
        Dim tRow As DataRow

        ' The record is replaced and initialized before the query, so a False result never leaves
        ' the caller holding values from an earlier read.
        careR = New pelnodexCalculateStructure.clsCalculateStructure.careSupplyRecord()
        careR.Initialize()

        ' The second argument to Decryptsql is the name read back later as tRow("msg4jumin"), so
        ' the two must stay the same.
        tSQL = " SELECT *, " & modCommon.Decryptsql("msg4_jumin", "msg4jumin")
        tSQL = tSQL & " FROM nmessage4 "
        ' Every caller value passes through Message4SqlText, because the query is built as literal
        ' text rather than with parameters.
        tSQL = tSQL & " WHERE msg4_saup = '" & Message4SqlText(Saup) & "' "
        tSQL = tSQL & " AND msg4_weibgu = '" & Message4SqlText(Weibgu) & "' "
        tSQL = tSQL & " AND msg4_chart = '" & Message4SqlText(Chart) & "' "
        tSQL = tSQL & " AND msg4_yuhyung = '" & Message4SqlText(Yuhyung) & "' "

        ' Jinchal is compared only when the site's kSetup10 is "M" or its kSetup28 is "Y", after
        ' trimming and upper-casing. For other sites, rows with any msg4_jinchal can match.
        If (UCase(VB.Trim(WKSREC(CInt(Saup)).kSetup10)) = "M") Or (UCase(VB.Trim(WKSREC(CInt(Saup)).kSetup28)) = "Y") Then
            tSQL = tSQL & " AND msg4_jinchal = '" & Message4SqlText(Jinchal) & "' "
        End If

        tSQL = tSQL & " AND msg4_ymd = '" & Message4SqlText(Ymd) & "' "
        ' Rows are accepted only when msg4_gubun is '1' or '2'.
        tSQL = tSQL & " AND ( msg4_gubun = '1' OR msg4_gubun = '2' ) "
        tRs = modCommon.My_SELECT(myCon, tSQL, WSREC.DBDir)

        ' An empty result ends the read here, before WKSREC is indexed again or any row is
        ' touched.
        If tRs.Rows.Count = 0 Then
            tRs = Nothing
            Message4Read = False
            Exit Function
        End If
        siRec = WKSREC(CInt(Saup))
        ' If several rows match, only the first one the query returns is used.
        tRow = tRs.Rows(0)

        ' Numeric columns are converted with CDbl or CInt directly. A null in one of them raises a
        ' conversion error instead of becoming zero.
        careR.Auto = CDbl(tRow("msg4_auto"))
        ' The key fields come from the arguments as passed, not from the row, so careR carries the
        ' caller's exact values.
        careR.Saup = Saup
        careR.Weibgu = Weibgu
        careR.Chart = Chart
        careR.Yuhyung = Yuhyung
        careR.Jinchal = Jinchal
        careR.Ymd = Ymd

        ' Text columns follow one pattern: appending "" turns a database null into an empty
        ' string, and Trim removes padding.
        careR.Kwamok = VB.Trim(CStr(tRow("msg4_kwamok") & ""))
        careR.Gubun = VB.Trim(CStr(tRow("msg4_gubun") & ""))
        ' The decrypted jumin value comes from the aliased column and is decoded with
        ' DecryptValue, using the row's own msg4_enctype.
        careR.Jumin = DecryptValue(VB.Trim(CStr(tRow("msg4jumin") & "")), VB.Trim(CStr(tRow("msg4_enctype") & "")))
        careR.Suname = VB.Trim(CStr(tRow("msg4_suname") & ""))
        careR.Jongbl = VB.Trim(CStr(tRow("msg4_jongbl") & ""))
        careR.m2Resymd = VB.Trim(CStr(tRow("msg4_m2resymd") & ""))
        careR.m2Specialcode = VB.Trim(CStr(tRow("msg4_m2specialcode") & ""))
        careR.m2dmdRest = CDbl(tRow("msg4_m2dmdrest"))
        careR.m2yKiho1 = VB.Trim(CStr(tRow("msg4_m2ykiho1") & ""))
        careR.m2yKiho2 = VB.Trim(CStr(tRow("msg4_m2ykiho2") & ""))
        careR.m2yKiho3 = VB.Trim(CStr(tRow("msg4_m2ykiho3") & ""))
        careR.m2yKiho4 = VB.Trim(CStr(tRow("msg4_m2ykiho4") & ""))
        careR.m2yMyung1 = VB.Trim(CStr(tRow("msg4_m2ymyung1") & ""))
        careR.m2yMyung2 = VB.Trim(CStr(tRow("msg4_m2ymyung2") & ""))
        careR.m2yMyung3 = VB.Trim(CStr(tRow("msg4_m2ymyung3") & ""))
        careR.m2yMyung4 = VB.Trim(CStr(tRow("msg4_m2ymyung4") & ""))
        careR.m2requestYn = VB.Trim(CStr(tRow("msg4_m2requestyn") & ""))

        careR.bonGubun = VB.Trim(CStr(tRow("msg4_bongubun") & ""))
        ' The day-count columns go into Integer fields, so their values must fit Integer range.
        careR.Ilsu = CInt(tRow("msg4_ilsu"))
        careR.ToyakIlsu = CInt(tRow("msg4_toyakilsu"))
        careR.bonKumak = CDbl(tRow("msg4_bonkumak"))
        careR.dmdKumak = CDbl(tRow("msg4_dmdkumak"))
        careR.chungKumak = CDbl(tRow("msg4_chungkumak"))
        careR.dmdRest = CDbl(tRow("msg4_dmdrest"))
        careR.skCode = VB.Trim(CStr(tRow("msg4_skcode") & ""))
        careR.outKiho = VB.Trim(CStr(tRow("msg4_outykiho") & ""))
        careR.inGubun = VB.Trim(CStr(tRow("msg4_ingubun") & ""))
        careR.GyobuYN = VB.Trim(CStr(tRow("msg4_gyobuyn") & ""))
        careR.Gyobu = VB.Trim(CStr(tRow("msg4_gyobu") & ""))

        careR.disNumber = VB.Trim(CStr(tRow("msg4_disnumber") & ""))
        careR.Specialcode = VB.Trim(CStr(tRow("msg4_specialcode") & ""))
        careR.requestYn = VB.Trim(CStr(tRow("msg4_requestyn") & ""))
        careR.clientInfo = VB.Trim(CStr(tRow("msg4_clientinfo") & ""))
        careR.clientJumin = VB.Trim(CStr(tRow("msg4_clientjumin") & ""))
        careR.sendDate = VB.Trim(CStr(tRow("msg4_senddate") & ""))

        careR.admType = VB.Trim(CStr(tRow("msg4_admtype") & ""))
        careR.admNumber = VB.Trim(CStr(tRow("msg4_admnumber") & ""))
        careR.admbonGubun = VB.Trim(CStr(tRow("msg4_admbongubun") & ""))
        careR.admIlsu = CInt(tRow("msg4_admilsu"))
        careR.admToyakIlsu = CInt(tRow("msg4_admtoyakilsu"))
        careR.admbonKumak = CDbl(tRow("msg4_admbonkumak"))
        careR.admdmdKumak = CDbl(tRow("msg4_admdmdkumak"))
        careR.admchungKumak = CDbl(tRow("msg4_admchungkumak"))
        careR.admdmdRest = CDbl(tRow("msg4_admdmdrest"))
        careR.admskCode = VB.Trim(CStr(tRow("msg4_admskcode") & ""))
        careR.adminGubun = VB.Trim(CStr(tRow("msg4_admingubun") & ""))
        careR.admGyobuYN = VB.Trim(CStr(tRow("msg4_admgyobuyn") & ""))
        careR.admGyobu = VB.Trim(CStr(tRow("msg4_admgyobu") & ""))

        careR.admdisNumber = VB.Trim(CStr(tRow("msg4_admdisnumber") & ""))
        careR.admSpecialcode = VB.Trim(CStr(tRow("msg4_admspecialcode") & ""))
        careR.admrequestYn = VB.Trim(CStr(tRow("msg4_admrequestyn") & ""))
        careR.admDate = VB.Trim(CStr(tRow("msg4_admdate") & ""))
        careR.admProgram = VB.Trim(CStr(tRow("msg4_admprogram") & ""))
        careR.canType = VB.Trim(CStr(tRow("msg4_cantype") & ""))
        careR.candmdRest = CDbl(tRow("msg4_candmdrest"))
        careR.canDate = VB.Trim(CStr(tRow("msg4_candate") & ""))
        careR.canclientInfo = VB.Trim(CStr(tRow("msg4_canclientinfo") & ""))
        careR.canclientJumin = VB.Trim(CStr(tRow("msg4_canclientjumin") & ""))
        careR.Etc1 = VB.Trim(CStr(tRow("msg4_etc1") & ""))
        careR.Etc2 = VB.Trim(CStr(tRow("msg4_etc2") & ""))
        careR.Etc3 = VB.Trim(CStr(tRow("msg4_etc3") & ""))
        careR.Etc4 = VB.Trim(CStr(tRow("msg4_etc4") & ""))
        careR.Etc5 = VB.Trim(CStr(tRow("msg4_etc5") & ""))
        careR.Baby = VB.Trim(CStr(tRow("msg4_baby") & ""))
        careR.motherJumin = VB.Trim(CStr(tRow("msg4_motherjumin") & ""))
        careR.Etc6 = VB.Trim(CStr(tRow("msg4_etc6") & ""))
        careR.Etc7 = VB.Trim(CStr(tRow("msg4_etc7") & ""))
        careR.Etc8 = VB.Trim(CStr(tRow("msg4_etc8") & ""))
        careR.etc9 = VB.Trim(CStr(tRow("msg4_etc9") & ""))
        careR.etc10 = VB.Trim(CStr(tRow("msg4_etc10") & ""))

        ' The preg amount columns follow the same split into base, adm and can variants as the
        ' fields above.
        careR.m2pregYn = VB.Trim(CStr(tRow("msg4_m2pregyn") & ""))
        careR.m2pregRest = CDbl(tRow("msg4_m2pregrest"))
        careR.pregYn = VB.Trim(CStr(tRow("msg4_pregyn") & ""))
        careR.pregKumak = CDbl(tRow("msg4_pregkumak"))
        careR.pregBigup = CDbl(tRow("msg4_pregbigup"))
        careR.pregRest = CDbl(tRow("msg4_pregrest"))
        careR.admpregYn = VB.Trim(CStr(tRow("msg4_admpregyn") & ""))
        careR.admpregKumak = CDbl(tRow("msg4_admpregkumak"))
        careR.admpregBigup = CDbl(tRow("msg4_admpregbigup"))
        careR.admpregRest = CDbl(tRow("msg4_admpregrest"))
        careR.canpregRest = CDbl(tRow("msg4_canpregrest"))

        careR.Etc11 = VB.Trim(CStr(tRow("msg4_etc11") & ""))
        careR.Etc12 = VB.Trim(CStr(tRow("msg4_etc12") & ""))
        careR.Etc13 = VB.Trim(CStr(tRow("msg4_etc13") & ""))
        careR.Etc14 = VB.Trim(CStr(tRow("msg4_etc14") & ""))
        careR.Etc15 = VB.Trim(CStr(tRow("msg4_etc15") & ""))

        ' The table reference is dropped once all fields are copied. From here careR holds
        ' everything the caller needs.
        tRs = Nothing

        Message4Read = True
    End Function

    ''' <summary>
    ''' Doubles backslashes first, then single quotes, so the value stays inside a quoted SQL
    ''' literal. For example, a'b\c becomes a''b\\c. Appending "" turns a Nothing argument into an
    ''' empty string.
    ''' </summary>
    Private Function Message4SqlText(ByVal Value As String) As String
        Message4SqlText = Replace(Replace(Value & "", "\", "\\"), "'", "''")
    End Function
End Module

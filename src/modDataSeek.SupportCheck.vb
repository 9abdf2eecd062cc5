' Checks whether support departments have finished work on a patient's orders, reads a flag from
' br, and parses a delimited order list. The chart rows live in monthly tables whose names are ch
' or hch followed by the first six characters of the date. JiwonExist tests one order row, and
' JiwonAllExists tests a whole chart and tells the user when it finds one. Every query is built as
' text, with values passed through SqlText and table names through SqlTableName, then run by
' My_SELECT on the shared myCon connection.
Option Strict Off
Option Explicit On
Imports System.Data
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Partial Module modDataSeek
    ''' <summary>
    ''' Escapes the value with MySqlHelper.EscapeString and turns Nothing into an empty string, so
    ''' the literal stays well formed; callers must still wrap the result in single quotes.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Wraps the name in backticks and doubles any backtick inside it, so ab`c becomes `ab``c`.
    ''' </summary>
    Private Function SqlTableName(ByVal name As String) As String
        Return "`" + If(name, "").Replace("`", "``") + "`"
    End Function

    ''' <summary>
    ''' Returns True when a matching row that is not cancelled is marked done, and then sets
    ''' JiwonMyung to the department's display name; on any False result JiwonMyung is left
    ''' untouched.
    ''' </summary>
    Public Function JiwonExist(Jr As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, Ymd As String, ysCode As String, jyAuto As Double, Gubun As String, ByRef JiwonMyung As String, Optional Hanbang As Boolean = False) As Boolean

        If Hanbang = False Then
            ' With the 지원데이타체크_향정마약만 setting on, only gubun 01 or 02 for a ys code whose ys_etc2
            ' is '1' or '2' goes on to the chart query; every other case returns False at once.
            If pelnodexModCommon.modCommon.WSREC.지원데이타체크_향정마약만 Then
                Select Case Gubun
                    Case "01", "02"
                        Dim SQL01 As String = " SELECT 1 FROM ys "
                        SQL01 = SQL01 + " WHERE ys_code = '" + SqlText(ysCode) + "' "
                        SQL01 += " AND ys_etc2 IN ('1', '2') "

                        Dim DtSql As DataTable
                        DtSql = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.myCon, SQL01, pelnodexModCommon.modCommon.WSREC.DBDir)

                        If DtSql.Rows.Count = 0 Then
                            DtSql.Dispose()
                            DtSql = Nothing
                            Return False
                        Else
                            DtSql.Dispose()
                            DtSql = Nothing
                        End If
                    Case Else : Return False
                End Select
            End If
        End If

        ' The table is picked by Hanbang plus the first six characters of Ymd, so Hanbang False
        ' with Ymd "12345678" queries `ch123456`.
        Dim SQL As String = " SELECT ch_chk, ch_submyung, ch_sutakchk FROM " + SqlTableName((If(Hanbang = True, "hch", "ch")) + Mid(Ymd, 1, 6))
        SQL = SQL + " WHERE ch_ymd = '" + SqlText(Ymd) + "'  "
        SQL = SQL + " AND ch_saup = '" + SqlText(Jr.Saup) + "'   "
        SQL = SQL + " AND ch_weibgu = '" + SqlText(Jr.Weibgu) + "'  "
        SQL = SQL + " AND ch_chart = '" + SqlText(Jr.Chart) + "'   "
        SQL = SQL + " AND ch_yuhyung = '" + SqlText(Jr.Yuhyung) + "'   "
        SQL = SQL + " AND ch_jinchal = '" + SqlText(Jr.Jinchal) + "'  "
        SQL = SQL + " AND ch_gubun = '" + SqlText(Gubun) + "'  "
        SQL = SQL + " AND ch_yscode = '" + SqlText(ysCode) + "'  "
        ' jyAuto is compared as a number, so it is not quoted or escaped.
        SQL = SQL + " AND ch_jyauto =  " + CStr(jyAuto) + " "
        SQL += " AND ch_dc <> '1' "

        Dim xxChk As DataTable
        xxChk = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)

        JiwonExist = False


        ' If several rows match, only the first one decides the result.
        If xxChk.Rows.Count > 0 Then
            Dim bCheck05Only As Boolean = False
            Dim bBangsunkChk As Boolean = False

            ' For gubun 05 with SanjaeYn on, the done flag is ch_sutakchk and ch_chk is ignored.
            ' For example, ch_sutakchk "1" with ch_chk "0" returns True with 방사선접수.
            If Trim(Gubun) = "05" And pelnodexModCommon.modCommon.WSREC.SanjaeYn = True Then
                If Trim(xxChk.Rows(0)("ch_sutakchk") & "") = "1" Then
                    bBangsunkChk = True
                Else
                    bBangsunkChk = False
                End If
            Else
                If Trim(xxChk.Rows(0)("ch_chk") & "") = "1" Then
                    bBangsunkChk = True
                Else
                    bBangsunkChk = False
                End If
            End If

            If bBangsunkChk = True Or bCheck05Only = True Then
                ' A gubun not listed below still returns True, but JiwonMyung keeps whatever value
                ' the caller passed in.
                Select Case Trim(Gubun)
                    Case "01"
                        JiwonMyung = If(Hanbang = True, "탕제실", "약국")
                    Case "02"
                        JiwonMyung = If(Hanbang = True, "한방물리치료실", "주사실")
                    Case "03"
                        JiwonMyung = If(Hanbang = True, "한방검사실", "검사실")
                    Case "04"
                        JiwonMyung = If(Hanbang = True, "침구실", "물리치료실")
                    Case "05"
                        If pelnodexModCommon.modCommon.WSREC.SanjaeYn = True Then
                            JiwonMyung = "방사선접수"
                        Else
                            JiwonMyung = "방사선실"
                        End If
                    Case "09"
                        JiwonMyung = "방사선판독실"
                End Select


                If bCheck05Only = True Then
                    JiwonMyung = "방사선판독실"
                End If

                JiwonExist = True
            Else
                JiwonExist = False
            End If
        Else
            JiwonExist = False
        End If


        xxChk.Dispose()
        xxChk = Nothing
    End Function

    ''' <summary>
    ''' Returns True, after showing a message that names Suname and Chart, when any completed row
    ''' for the chart exists; Suname is used only in that message.
    ''' </summary>
    Public Function JiwonAllExists(ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Suname As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String, ByVal Hanbang As Boolean) As Boolean
        Dim sTable As String
        Dim sSql As String
        Dim dtTmp As DataTable

        ' Uses the same monthly table naming as JiwonExist, with the h prefix for Hanbang.
        sTable = (If(Hanbang, "h", "")) + "ch" + Mid(Ymd, 1, 6)

        sSql = "SELECT ch_yscode "
        sSql = sSql + ControlChars.Lf + "FROM " + SqlTableName(sTable)
        sSql = sSql + ControlChars.Lf + "WHERE ch_saup = '" + SqlText(Saup) + "' "

        If Hanbang = False Then
            ' Applies the same restriction as JiwonExist, as a gubun filter plus an EXISTS
            ' subquery on ys, so the two functions agree on which rows count.
            If pelnodexModCommon.modCommon.WSREC.지원데이타체크_향정마약만 Then
                sSql += " AND ch_gubun IN ('01', '02') "
                sSql += " AND EXISTS(SELECT 1 FROM ys WHERE ys_code = ch_yscode AND ys_etc2 IN ('1', '2')) "
            End If
        End If

        sSql = sSql + ControlChars.Lf + "  AND ch_weibgu = '" + SqlText(Weibgu) + "' "
        sSql = sSql + ControlChars.Lf + "  AND ch_chart = '" + SqlText(Chart) + "' "
        sSql = sSql + ControlChars.Lf + "  AND ch_yuhyung = '" + SqlText(Yuhyung) + "' "
        ' ch_jinchal is filtered only when the branch settings, indexed by CInt(Saup), have
        ' kSetup10 "M" or kSetup28 "Y"; otherwise rows from every jinchal match. A Saup that is
        ' not numeric makes CInt throw.
        If UCase(Trim(pelnodexModCommon.modCommon.WKSREC(CInt(Saup)).kSetup10)) = "M" _
            Or UCase(Trim(pelnodexModCommon.modCommon.WKSREC(CInt(Saup)).kSetup28)) = "Y" Then
            sSql = sSql + ControlChars.Lf + "  AND ch_jinchal = '" + SqlText(Jinchal) + "' "
        End If

        ' A six-character Ymd searches the whole month table, while an eight-character Ymd limits
        ' the search to that day; the message date format follows the same length.
        If Len(Ymd) = 8 Then
            sSql = sSql + ControlChars.Lf + "  AND ch_ymd = '" + SqlText(Ymd) + "' "
        End If

        ' Uses the same done rule as JiwonExist: for gubun 05 under SanjaeYn the flag is
        ' ch_sutakchk, and otherwise it is ch_chk.
        If pelnodexModCommon.modCommon.WSREC.SanjaeYn = True Then
            sSql += ControlChars.Lf + "  AND (( ch_gubun = '05' AND ch_sutakchk = '1' ) OR ( ch_gubun <> '05' AND ch_chk = '1' )) "
        Else
            sSql += ControlChars.Lf + "  AND ch_chk = '1' "
        End If

        sSql += " AND ch_dc <> '1' "
        ' Unlike JiwonExist, this query also leaves out rows whose ch_outage is '2'.
        sSql += " AND ch_outage <> '2' "

        dtTmp = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.myCon, sSql, pelnodexModCommon.modCommon.WSREC.DBDir)

        If dtTmp.Rows.Count = 0 Then
            dtTmp.Dispose()
            dtTmp = Nothing
            JiwonAllExists = False
        Else
            pelnodexModCommon.modCommon.Msg(Suname + "(" + Chart + ")님의 " & If(Len(Ymd) = 8, pelnodexModCommon.modCommon.sFormat(Ymd, "0000년 00월 00일"), pelnodexModCommon.modCommon.sFormat(Ymd, "0000년 00월")) & " 진료내역중 지원실에서 처리완료된 내역이 있습니다.!!", MessageBoxButtons.OK, 1, "")
            dtTmp.Dispose()
            dtTmp = Nothing
            JiwonAllExists = True
        End If

    End Function

    ''' <summary>
    ''' Splits the text on "|" into records and each record on tabs into date, ilto, Haesu, Chongto
    ''' and YongBup. Empty input, or text without any "|", returns Nothing, so a single record is
    ''' never parsed. For "a\t1\t2\t3\tP|b\t4" the result is one item with ilto 1, Haesu 2, Chongto
    ''' 3 and YongBup "P"; Date keeps its default, and the short second record is skipped.
    ''' </summary>
    Public Function GetList_OrderNeyong(OrderListStr As String) As List(Of pelnodexCalculateStructure.clsCalculateStructure.jyRecord.OrderlistRecord)
        If OrderListStr <> "" Then
            Dim temps() As String = Split(OrderListStr, "|")

            If temps.Length > 1 Then
                Dim result As New List(Of pelnodexCalculateStructure.clsCalculateStructure.jyRecord.OrderlistRecord)

                For i As Integer = 0 To UBound(temps)
                    Dim temp() As String = Split(temps(i), vbTab)

                    If temp.Length >= 5 Then
                        Dim Orderlist As pelnodexCalculateStructure.clsCalculateStructure.jyRecord.OrderlistRecord
                        Orderlist = New pelnodexCalculateStructure.clsCalculateStructure.jyRecord.OrderlistRecord

                        If IsDate(temp(0)) Then
                            Orderlist.Date = CDate(temp(0))
                        End If
                        If IsNumeric(temp(1)) Then
                            Orderlist.ilto = CDbl(temp(1))
                        End If
                        If IsNumeric(temp(2)) Then
                            ' CInt rounds fractional text to even, so "2.5" becomes 2 and "3.5"
                            ' becomes 4.
                            Orderlist.Haesu = CInt(temp(2))
                        End If
                        If IsNumeric(temp(3)) Then
                            Orderlist.Chongto = CInt(temp(3))
                        End If
                        If temp(4) <> "" Then
                            Orderlist.YongBup = temp(4)
                        End If
                        result.Add(Orderlist)
                    End If
                Next
                Return result
            End If
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Looks up the br row whose code is "08" followed by sCode. The result is "1" only when
    ''' br_mcode trims to "1"; a missing row or any other value gives "0".
    ''' </summary>
    Public Function bonGubunSeek(sCode As String) As String
        Dim R As DataTable, SQL As String

        SQL = " SELECT br_mcode FROM br "
        SQL = SQL + " WHERE br_code = '08" + SqlText(sCode) + "' "
        R = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)

        If R.Rows.Count = 0 Then
            bonGubunSeek = "0"
        Else
            bonGubunSeek = Trim(R.Rows(0)("br_mcode") & "")
        End If

        R = Nothing

        If Trim(bonGubunSeek) <> "1" Then
            bonGubunSeek = "0"
        End If
    End Function

End Module

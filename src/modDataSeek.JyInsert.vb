Option Strict Off
Option Explicit On
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexControls
Imports pelnodexModCommon.modCommon
Imports pelnodexModComRecord.modComRecord
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModels
Imports pelnodexRefInterface
Imports pelnodexVarSetup.Dataset
Imports pelnodexVarSetup.modVarSetup
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports DevExpress.Utils
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient

Partial Module modDataSeek

    ''' <summary>
    ''' Writes one jy row for the visit in ojrR by running a REPLACE INTO on the table named by
    ''' jyTbl in the database DBNAME &amp; ojrR.Saup, and returns whatever DpExecute returns.
    ''' Visit-level columns (jrauto, saup, weibgu, chart, yuhyung, jinchal, ymd) come from ojrR and
    ''' line-level columns from ojyR. Hanbang picks the column set: when True, the statement adds
    ''' basis, secode, chim and hyul1–3 and their o-prefixed copies, and drops durnumber, etc6,
    ''' etc7, etc13, etc24 and etc26.
    ''' </summary>
    Public Function jyTableInsert(ByVal DBNAME As String, ByVal ojrR As jrRecord, ByVal ojyR As jyRecord, ByVal jyTbl As String,
                                  ByVal PJINCHAL As String, ByVal EMRSignAuto As String, ByVal EMRDocSignAuto As String, ByVal tUser As String,
                                  Optional ByVal DayCnt As Double = 0, Optional ByVal Hanbang As Boolean = False, Optional ByVal serverTime As String = "") As Long
        ' Holds whichever of the two REPLACE statements is chosen below. Only Myung, Yongbup,
        ' Chamgo and OrderListStr travel as named parameters; every other value is interpolated
        ' into the text.
        Dim sSql As String
        ' Stays empty unless PJINCHAL has non-blank text. It is written to jy_docdate, so the
        ' document date is stamped only when a PJINCHAL value is given.
        Dim upDatetime As String = ""
        ' Written to jy_docuser and, like upDatetime, set only when PJINCHAL is non-blank, so the
        ' two are stamped together or not at all.
        Dim upUser As String = ""
        ' Never assigned in this method, so jy_doccert always receives an empty string.
        Dim oldUser As String = ""
        Dim rtnCnt As Integer

        ' EMRSignAuto is placed unquoted into jy_insign. Forcing a non-numeric value to "0" keeps
        ' the SQL well-formed. For example, an empty string would otherwise leave ", ," in the
        ' VALUES list.
        If IsNumeric(EMRSignAuto) = False Then
            EMRSignAuto = "0"
        End If

        ' Same guard for EMRDocSignAuto, which goes unquoted into jy_docsign.
        If IsNumeric(EMRDocSignAuto) = False Then
            EMRDocSignAuto = "0"
        End If

        If Trim(PJINCHAL) <> "" Then
            ' A caller that already holds a server time string can pass it in so that
            ' ServerTimeSeek is not called. An empty serverTime falls back to the lookup.
            If serverTime = "" Then
                upDatetime = ServerTimeSeek()
            Else
                upDatetime = serverTime
            End If

            upUser = tUser
        End If

        ' Blank Etc8, Etc9 and Etc10 take their defaults from the visit record (Jinchal, Jr5 and
        ' Jr6) before the statement is built. Values already set on ojyR are left alone.
        If Trim(ojyR.Etc8) = "" Then ojyR.Etc8 = ojrR.Jinchal
        If Trim(ojyR.Etc9) = "" Then ojyR.Etc9 = ojrR.Jr5
        If Trim(ojyR.Etc10) = "" Then ojyR.Etc10 = ojrR.Jr6

        ' Uses the local clock for the history entry, while jy_etc2 below is stamped by the
        ' database's now().
        Dim actTime = System.DateTime.Now
        ' Replaces, rather than extends, OrderListStr with a single history entry: time, Ilto,
        ' Haesu, Chongto and Yongbup joined by tabs. For example, Ilto 3, Haesu 2, Chongto 6 and
        ' Yongbup "x" give "<time>\t3\t2\t6\tx". jyTableUpdate later appends further entries after
        ' "|". The string is stored in jy_etc22.
        ojyR.OrderListStr = Format(actTime, "yyyy-MM-dd HH:mm:ss") & vbTab & ojyR.Ilto & vbTab & ojyR.Haesu & vbTab & ojyR.Chongto & vbTab & ojyR.Yongbup

        ' Non-Hanbang rows store Jy6 & Jy7 & Jy8 in jy_etc4 and write jy_etc6, jy_etc7, jy_etc13,
        ' jy_etc24 and jy_etc26. Column order must stay aligned with the VALUES list; a shift
        ' would write each value into its neighbour's column.
        If Hanbang = False Then
            sSql = $"
                    REPLACE INTO {jyTbl}(
                    jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, 
                    jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, 
                    jy_mcauto, jy_yscode, jy_myung, jy_gu, jy_wecode, 
                    jy_hcode, jy_mcode, jy_danga, jy_jumsu, jy_ilto, 
                    jy_haesu, jy_chongto, jy_htoyak, jy_yongbup, jy_simya, 
                    jy_extendcode, jy_gyobu, jy_kumak, jy_gumymd, jy_changeymd, 
                    jy_gschk, jy_username, jy_giwang, jy_dpgubun, jy_dpcode, 
                    jy_sutakkiho, jy_send, jy_bcode, jy_jcode, jy_bubcode, jy_chamgo, 
                    jy_bs, jy_rilto, jy_milto, jy_lilto, jy_dilto,
                    jy_bilto, jy_ybchasu, jy_etc1, jy_etc2, jy_etc3, 
                    jy_etc4, jy_etc5, jy_dc, jy_orderday, jy_orderchongto, jy_ordercount,
                    jy_tewonyak, jy_ogu, jy_owecode, jy_oilto, jy_ohaesu, 
                    jy_ochongto, jy_oyongbup, jy_osimya, jy_ogonghyu, jy_ostat,
                    jy_ogschk, jy_oextendcode, jy_ochamgo, jy_ogiwang, jy_odpgubun,
                    jy_odpcode, jy_osend, jy_docdate, jy_dcdate, jy_pudate,
                    jy_actdate, jy_docuser, jy_upuser, jy_dcuser, jy_puuser, 
                    jy_actuser, jy_insign, jy_docsign, jy_upsign, jy_dcsign, 
                    jy_pusign, jy_actsign, jy_incert, jy_doccert, jy_upcert, 
                    jy_dccert, jy_pucert, jy_actcert, jy_etc6, jy_etc7, 
                    jy_etc8, jy_etc9, jy_etc10, jy_etc11, jy_etc12, 
                    jy_etc13, jy_etc14, jy_etc15, jy_ordernumber, jy_durnumber, 
                    jy_dayCnt, jy_changeorder, jy_notpulv, jy_etc22, jy_etc24,
                    jy_etc25, jy_etc26, jy_jgubun, jy_etc27, jy_etc28,
                    jy_kind
                    ) VALUES (
                    NULL, {ojrR.Auto}, '{ojrR.Saup}', '{ojrR.Weibgu}', '{ojrR.Chart}',
                    '{ojrR.Yuhyung}', '{ojrR.Jinchal}', '{Mid(ojrR.Ymd, 7, 2)}', '{ojrR.Ymd}', {ojyR.Dup},
                     {ojyR.mcAuto}, '{ojyR.ysCode}', @Myung, '{ojyR.Gu}', '{ojyR.Wecode}', 
                    '{ojyR.hCode}', '{ojyR.mCode}', {ojyR.Danga}, {ojyR.Jumsu}, {ojyR.Ilto}, 
                     {ojyR.Haesu}, {ojyR.Chongto}, {ojyR.Htoyak}, @Yongbup, '{ojyR.Simya}', 
                    '{ojyR.Extendcode}', {ojyR.Gyobu}, {ojyR.Kumak}, '{ojyR.Gumsaymd}', '{ojyR.Changeymd}', 
                    '{ojyR.gsChk}', '{ojyR.Username}', '{ojyR.Giwang}', '{ojyR.dpGubun}', '{ojyR.dpCode}', 
                    '{ojyR.SutakKiho}', '{ojyR.Send}', '{ojyR.bCode}', '{ojyR.jCode}', '{ojyR.buBCode}', @Chamgo, 
                    '{ojyR.Bs}', {ojyR.rIlto}, {ojyR.mIlto}, {ojyR.lIlto}, {ojyR.dIlto},
                     {ojyR.bIlto}, '{ojyR.ybChasu}', '', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '',
                    '{ojyR.Jy6 & ojyR.Jy7 & ojyR.Jy8}', '{ojyR.puUser & vbTab & ojyR.puDate}', '0', '{ojyR.OrderDay}', {ojyR.OrderChongto},  {ojyR.OrderCount}, 
                    '{ojyR.TewonYak}', '', '', 0, 0,
                    0, '', '', '', '',
                    '', '', '', '', '',
                    '', '', '{upDatetime}', '', '',
                    '', '{upUser}', '', '', '', 
                    '', {EMRSignAuto}, {EMRDocSignAuto}, NULL, NULL,
                    NULL, NULL, '{ojyR.inCert}', '{oldUser}', '', 
                    '', '', '', '{ojyR.Etc6}', '{ojyR.Etc7}', 
                    '{ojyR.Etc8}', '{ojyR.Etc9}', '{ojyR.Etc10}', '', '', 
                    '{ojyR.Etc13}', '', '{ojyR.jyEtc15}', '{ojyR.orderNumber}', '{ojyR.durNumber}',
                     {DayCnt}, '{ojyR.ChangeOrder}', '{ojyR.NotPulv}', @OrderListStr, '{ojyR.ActingTime}',
                     '{ojyR.gubun}', '{ojyR.pojang}', '{ojyR.JGubun}', '{ojyR.pgName}', '{ojyR.ReIn}',
                     '{ojyR.Kind}'
                     ) "
        Else
            ' Hanbang rows store only Jy7 in jy_etc4 and JunyongMyung in jy_etc23, leave jy_etc13
            ' blank, and include the basis, secode, chim and hyul columns. The o-prefixed
            ' previous-value columns start out empty or 0 in both forms and are filled only by
            ' jyTableUpdate.
            sSql = $"
                    REPLACE INTO {jyTbl}( 
                    jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, 
                    jy_ymd, jy_dup, jy_mcauto, jy_yscode, jy_basis, jy_secode, jy_myung, jy_gu, 
                    jy_wecode, jy_hcode, jy_mcode, jy_danga, jy_jumsu, jy_ilto, jy_haesu, jy_chongto, 
                    jy_htoyak, jy_yongbup, jy_chim, jy_hyul1, jy_hyul2, jy_hyul3 , jy_simya, jy_extendcode,
                    jy_gyobu, jy_kumak, jy_gumymd, jy_changeymd, jy_gschk, jy_username, jy_giwang, jy_dpgubun, 
                    jy_dpcode, jy_sutakkiho, jy_send, jy_bcode, jy_jcode, jy_bubcode, jy_chamgo, jy_bs, jy_rilto, 
                    jy_milto, jy_lilto, jy_dilto, jy_bilto, jy_ybchasu, jy_etc1, jy_etc2, jy_etc3,
                    jy_etc4, jy_etc5, jy_dc, jy_orderday, jy_orderchongto, jy_ordercount, jy_tewonyak, jy_obasis, jy_osecode, 
                    jy_ogu, jy_owecode, jy_oilto, jy_ohaesu, jy_ochongto, jy_oyongbup, jy_ochim, jy_ohyul1,
                    jy_ohyul2, jy_ohyul3, jy_osimya, jy_ogonghyu, jy_ostat, jy_ogschk, jy_oextendcode, jy_ochamgo, 
                    jy_ogiwang, jy_odpgubun, jy_odpcode, jy_osend, jy_docdate, jy_dcdate, jy_pudate, jy_actdate, 
                    jy_docuser, jy_upuser, jy_dcuser, jy_puuser, jy_actuser, jy_insign, jy_docsign, jy_upsign, 
                    jy_dcsign, jy_pusign, jy_actsign, jy_incert, jy_doccert, jy_upcert, jy_dccert, jy_pucert, 
                    jy_actcert, jy_etc6, jy_etc7, jy_etc8, jy_etc9, jy_etc10, jy_etc11, jy_etc12,
                    jy_etc13, jy_etc14, jy_etc15, jy_ordernumber, jy_dayCnt, jy_changeorder, jy_notpulv, jy_etc22, jy_etc23,
                    jy_etc25, jy_jgubun, jy_etc27, jy_etc28,
                    jy_kind
                    ) VALUES ( 
                    NULL, {ojrR.Auto}, '{ojrR.Saup}', '{ojrR.Weibgu}', '{ojrR.Chart}', '{ojrR.Yuhyung}', '{ojrR.Jinchal}', '{Mid(ojrR.Ymd, 7, 2)}',
                    '{ojrR.Ymd}', {ojyR.Dup}, {ojyR.mcAuto}, '{ojyR.ysCode}', '{ojyR.Basis}', '{ojyR.seCode}', @Myung, '{ojyR.Gu}',
                    '{ojyR.Wecode}', '{ojyR.hCode}', '{ojyR.mCode}', {ojyR.Danga}, {ojyR.Jumsu}, {ojyR.Ilto}, {ojyR.Haesu}, {ojyR.Chongto}, 
                    {ojyR.Htoyak}, @Yongbup, '{ojyR.Chim}', '{ojyR.Hyul1}', '{ojyR.Hyul2}', '{ojyR.Hyul3}', '{ojyR.Simya}', '{ojyR.Extendcode}',
                    {ojyR.Gyobu}, {ojyR.Kumak}, '{ojyR.Gumsaymd}', '{ojyR.Changeymd}', '{ojyR.gsChk}', '{ojyR.Username}', '{ojyR.Giwang}', '{ojyR.dpGubun}', 
                    '{ojyR.dpCode}', '{ojyR.SutakKiho}', '{ojyR.Send}', '{ojyR.bCode}', '{ojyR.jCode}', '{ojyR.buBCode}', @Chamgo, '{ojyR.Bs}', {ojyR.rIlto}, 
                    {ojyR.mIlto}, {ojyR.lIlto}, {ojyR.dIlto}, {ojyR.bIlto}, '{ojyR.ybChasu}', '', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', 
                    '{ojyR.Jy7}', '{ojyR.puUser & vbTab & ojyR.puDate}', '0', '{ojyR.OrderDay}', {ojyR.OrderChongto}, {ojyR.OrderCount}, '{ojyR.TewonYak}', '', '', 
                    '', '', 0, 0, 0, '', '', '', 
                    '', '', '', '', '', '', '', '', 
                    '', '', '', '', '{upDatetime}', '', '', '', 
                    '{upUser}', '', '', '', '', {EMRSignAuto}, {EMRDocSignAuto}, NULL,
                    NULL, NULL, NULL, '{ojyR.inCert}', '{oldUser}', '', '', '', 
                    '', '', '', '{ojyR.Etc8}', '{ojyR.Etc9}', '{ojyR.Etc10}', '', '', 
                    '', '', '{ojyR.jyEtc15}', '{ojyR.orderNumber}', {DayCnt}, '{ojyR.ChangeOrder}', '{ojyR.NotPulv}', @OrderListStr, '{ojyR.JunyongMyung}',
                    '{ojyR.gubun}', '{ojyR.JGubun}', '{ojyR.pgName}', '{ojyR.ReIn}',
                    '{ojyR.Kind}'
                    ) "
        End If

        ' The anonymous object supplies the four @ parameters. Concatenating with "" turns a
        ' Nothing field into an empty string instead of passing a null. The target database is
        ' DBNAME with the visit's Saup appended.
        rtnCnt = DpExecute(MyCon, sSql, New With {.Myung = ojyR.Myung & "", .Yongbup = ojyR.Yongbup & "", .Chamgo = ojyR.Chamgo & "", .OrderListStr = ojyR.OrderListStr & ""}, DBNAME & ojrR.Saup)

        Return rtnCnt
    End Function
End Module

' Opens the ward-entry screens and the acting-time screen, each after the same gatekeeping. For
' the entry screens, a setup flag decides whether the user is asked for a signature, and another
' decides whether a certificate login is needed. A permission check on the "병동등록" name then
' decides whether the form is opened at all. When allowed, the form receives the user, database
' name and options, is initialised, shown and logged, and may be searched at once for a given
' chart.
Imports pelnodexVarSetup
Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

Public Class clsEMRByEntry
    ''' <summary>
    ''' Unlike the other two entry routines, this one checks permission first, so users without
    ''' rights never see the signature or certificate prompts. Settings are read from WSREC, and
    ''' tUsrR must be a real record because its fields are read and written directly.
    ''' </summary>
    Public Sub ByEnty(tCon As MySql.Data.MySqlClient.MySqlConnection,
                         tWSREC As clsVarSetup.SuRec,
                         tWKSREC() As clsVarSetup.KwaSuRec,
                         Optional tappPath As String = "",
                         Optional tUsrR As clsVarSetup.userRecord = Nothing,
                         Optional ByVal YangHanGubun As String = "")

        Dim pf As New frmByEntry

        Dim pBuname As String = "병동등록"
        Dim SignFile As String = ""
        Dim SignAuto As String = ""

        If authReadFromID(tUsrR, pBuname, True) = True Then
            ' Setup136 of "1" gives EMRSIGN 2, which triggers the prompt; any other value gives 1,
            ' which asks nothing. If the user answers No, the form opens with empty signature
            ' fields.
            If UCase(WSREC.Setup240) = "Y" Then
                If Trim(WSREC.Setup136) = "1" Then
                    pf.EMRSIGN = 2
                Else
                    pf.EMRSIGN = 1
                End If
                If pf.EMRSIGN = 2 Then

                    If Msg(" 사인을 하시겠습니까?" & vbCrLf & vbCrLf & " 사인을 하지 않으면 저장(삭제) 할 수 없습니다.!!", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                        SignFile = ""
                        SignAuto = ""
                        ' Whatever SignFile and SignAuto hold after this call is handed to the
                        ' form, so a request that fills nothing leaves both empty.
                        clsSign.Request(tUsrR, Format(Date.Now, "yyyyMMdd"), "병동등록", SignFile, SignAuto, "", "0")
                        pf.EMRSignFile = SignFile
                        pf.EMRSignAuto = SignAuto
                    End If
                End If
            End If

            If UCase(WSREC.Setup30) = "Y" Then
                ' Val turns a non-numeric Setup32 into 0, and the range check then resets it to 1.
                ' For example, "abc" or "5" both end as 1, while "3" stays 3.
                tUsrR.certIndex = Val(WSREC.Setup32)
                If tUsrR.certIndex < 1 Or tUsrR.certIndex > 3 Then tUsrR.certIndex = 1
                Select Case tUsrR.certIndex
                    Case 1
                        ' In mode 1 the login result is not kept, so the form opens whatever the
                        ' outcome.
                        clsCert.Login(tUsrR, True, False)
                    Case 2, 3
                        If Msg(" 인증서로그인 하시겠습니까?" & vbCrLf & vbCrLf &
                       " 인증서 로그인을 하지 않으면 저장(삭제) 할 수 없습니다.!!", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                            tUsrR.certYes = clsCert.Login(tUsrR, False, False)
                            ' Only a Yes answer followed by a failed login stops here. Answering
                            ' No carries on and opens the form without certificate login.
                            If Not tUsrR.certYes Then Exit Sub
                        End If
                End Select
            End If

            With pf
                If Trim(tUsrR.Bu) = "06" Then
                    .PJINCHAL = tUsrR.Jinchal
                    ' Copies the signature key obtained above, so it is empty when no signature
                    ' was requested or given.
                    .EMRDocSignAuto = .EMRSignAuto
                End If
                ' Only the two exact literals force the flag. Any other value, including the empty
                ' default, falls back to the site setting in WSREC.HanLocalYn.
                Select Case YangHanGubun
                    Case "양방"
                        .HANBANG = False
                    Case "한방"
                        .HANBANG = True
                    Case Else
                        .HANBANG = WSREC.HanLocalYn
                End Select
                .CurrentUser = tUsrR
                .Location = New System.Drawing.Point(0, 0)
                .DBNAME = WSREC.JinryoDir
                .Station = stationSeek(tUsrR.SeBu)

                ' FirstSetting runs after all properties are assigned, so it sees the final user,
                ' database and station.
                .FirstSetting()
                .Show()
                ' The log entry is written only after Show, using the program name the form
                ' reports.
                .logAuto = LoginLogInsert(tUsrR, .PGNAME)
            End With

        End If
    End Sub

    ''' <summary>
    ''' Prompts for signature and certificate before checking permission, so a user without rights
    ''' may still be asked both. The chart and admission values are passed through unchanged to the
    ''' search on the opened form.
    ''' </summary>
    Public Sub Byungsil(tCon As MySql.Data.MySqlClient.MySqlConnection, tWSREC As clsVarSetup.SuRec, tWKSREC() As clsVarSetup.KwaSuRec, Optional tappPath As String = "", Optional tUsrR As clsVarSetup.userRecord = Nothing, Optional Chart As String = "", Optional Yuhyung As String = "", Optional Ibymd As String = "", Optional Jinchal As String = "", Optional Teymd As String = "")

        Dim pf As New frmByEntry

        Dim SignFile As String = ""
        Dim SignAuto As String = ""

        Dim pBuname As String = "병동등록"

        If UCase(WSREC.Setup240) = "Y" Then
            If Trim(WSREC.Setup136) = "1" Then
                pf.EMRSIGN = 2
            Else
                pf.EMRSIGN = 1
            End If
            If pf.EMRSIGN = 2 Then

                If Msg(" 사인을 하시겠습니까?" & vbCrLf & vbCrLf & " 사인을 하지 않으면 저장(삭제) 할 수 없습니다.!!", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                    SignFile = ""
                    SignAuto = ""
                    clsSign.Request(tUsrR, Format(Date.Now, "yyyyMMdd"), "병동등록", SignFile, SignAuto, "", "0")
                    pf.EMRSignFile = SignFile
                    pf.EMRSignAuto = SignAuto
                End If
            End If
        End If

        If UCase(WSREC.Setup30) = "Y" Then
            tUsrR.certIndex = Val(WSREC.Setup32)
            If tUsrR.certIndex < 1 Or tUsrR.certIndex > 3 Then tUsrR.certIndex = 1
            Select Case tUsrR.certIndex
                Case 1
                    clsCert.Login(tUsrR, True, False)
                Case 2, 3
                    If Msg(" 인증서로그인 하시겠습니까?" & vbCrLf & vbCrLf &
                   " 인증서 로그인을 하지 않으면 저장(삭제) 할 수 없습니다.!!", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                        tUsrR.certYes = clsCert.Login(tUsrR, False, False)
                        ' Leaves before the permission check, so no form is shown.
                        If Not tUsrR.certYes Then Exit Sub
                    End If
            End Select
        End If

        If authReadFromID(tUsrR, pBuname, True) = True Then
            With pf
                .Location = New System.Drawing.Point(0, 0)
                .CurrentUser = tUsrR
                ' The chart box is filled before FirstSetting, so initialisation already sees the
                ' requested chart.
                .txt_Chart.Text = Chart
                .DBNAME = WSREC.JinryoDir

                .FirstSetting()
                .Show()
                .logAuto = LoginLogInsert(tUsrR, .PGNAME)
                ' The search runs after the form is visible and always uses today's date as the
                ' reference day; the trailing zeros and False are passed as fixed values.
                .mSearch(Chart, Yuhyung, Jinchal, Format(Date.Now, "yyyyMMdd"), Ibymd, Teymd, 0, 0, False)
            End With


        End If

    End Sub

    ''' <summary>
    ''' Shared body of the two public EMR entry points, using frmEMRByEntry instead of frmByEntry,
    ''' with FirstLoad as its initialiser.
    ''' </summary>
    Private Sub EMRByEntryLoad(tUsrR As clsVarSetup.userRecord, Optional YangHanGubun As String = "", Optional Chart As String = "", Optional Yuhyung As String = "", Optional Jinchal As String = "", Optional ibymd As String = "", Optional Teymd As String = "")

        Dim pf As New frmEMRByEntry

        Dim SignFile As String = ""
        Dim SignAuto As String = ""

        Dim pBuname As String = "병동등록"

        If UCase(WSREC.Setup240) = "Y" Then
            If Trim(WSREC.Setup136) = "1" Then
                pf.EMRSIGN = 2
            Else
                pf.EMRSIGN = 1
            End If
            If pf.EMRSIGN = 2 Then

                If Msg(" 사인을 하시겠습니까?" & vbCrLf & vbCrLf & " 사인을 하지 않으면 저장(삭제) 할 수 없습니다.!!", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                    SignFile = ""
                    SignAuto = ""
                    clsSign.Request(tUsrR, Format(Date.Now, "yyyyMMdd"), "병동등록", SignFile, SignAuto, "", "0")
                    pf.EMRSignFile = SignFile
                    pf.EMRSignAuto = SignAuto
                End If
            End If
        End If

        If UCase(WSREC.Setup30) = "Y" Then
            tUsrR.certIndex = Val(WSREC.Setup32)
            If tUsrR.certIndex < 1 Or tUsrR.certIndex > 3 Then tUsrR.certIndex = 1
            Select Case tUsrR.certIndex
                Case 1
                    clsCert.Login(tUsrR, True, False)
                Case 2, 3
                    If Msg(" 인증서로그인 하시겠습니까?" & vbCrLf & vbCrLf &
                   " 인증서 로그인을 하지 않으면 저장(삭제) 할 수 없습니다.!!", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                        tUsrR.certYes = clsCert.Login(tUsrR, False, False)
                        If Not tUsrR.certYes Then Exit Sub
                    End If
            End Select
        End If

        If authReadFromID(tUsrR, pBuname, True) = True Then

            ' The nsiosheet table is created in the WSREC.DBDir database before the form loads, so
            ' the form can rely on it being there.
            TableCreate(myCon, "", WSREC.DBDir, "nsiosheet")
            With pf
                If Trim(tUsrR.Bu) = "06" Then
                    .PJINCHAL = tUsrR.Jinchal
                    .EMRDocSignAuto = .EMRSignAuto
                End If

                Select Case YangHanGubun
                    Case "양방"
                        .Hanbang = False
                    Case "한방"
                        .Hanbang = True
                    Case Else
                        .Hanbang = WSREC.HanLocalYn
                End Select
                .CurrentUser = tUsrR
                .Location = New System.Drawing.Point(0, 0)
                .DBNAME = WSREC.JinryoDir
                .Station = stationSeek(tUsrR.SeBu)

                .FirstLoad()
                .Show()
                .logAuto = LoginLogInsert(tUsrR, .PGNAME)
                ' An empty chart opens the form without searching. Any other chart runs the same
                ' search as Byungsil, dated today.
                If Chart = "" Then
                Else
                    .mSearch(Chart, Yuhyung, Jinchal, Format(Date.Now, "yyyyMMdd"), ibymd, Teymd, 0, 0, False)
                End If
            End With

        End If

    End Sub

    Public Sub EMRByEnty(tUsrR As clsVarSetup.userRecord, Optional YangHanGubun As String = "", Optional tappPath As String = "")
        ' Passes no chart, so the form opens without an initial search.
        EMRByEntryLoad(tUsrR, YangHanGubun)

    End Sub
    Public Sub EMRByEntry_Chart(tUsrR As clsVarSetup.userRecord, Optional YangHanGubun As String = "", Optional Chart As String = "", Optional Yuhyung As String = "", Optional Jinchal As String = "", Optional ibymd As String = "", Optional Teymd As String = "")
        EMRByEntryLoad(tUsrR, YangHanGubun, Chart, Yuhyung, Jinchal, ibymd, Teymd)

    End Sub
    Public Sub ActingTimeSettingLoad(ByVal Hanbang As Boolean)
        ' Looks up an open form by the name "frmActingTime". Closing and disposing it before
        ' creating a new one keeps at most one such window open.
        Dim fa As System.Windows.Forms.Form = System.Windows.Forms.Application.OpenForms.Item("frmActingTime")

        If Not fa Is Nothing Then
            fa.Close()
            fa.Dispose()
        End If
        ' The Hanbang flag is given to the new form's constructor, so reopening with a different
        ' value takes effect on the replacement window.
        Dim tf As New frmActingTime(Hanbang)
        tf.Show()

    End Sub
End Class

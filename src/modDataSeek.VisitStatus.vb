' Computes child doses clamped to weight bands, fetches codes through a search class loaded by
' reflection, and moves visit rows in the jd table between states. Each state change can be passed
' on to an optional Goodoc object through late-bound Goodoc_DataInput calls. jinryoIngUpdate first
' updates jd_check and then reads the row back to decide what to send. jinryoComplete only reads
' rows that are already in state '2'. Goodoc_Setting maps the states to action codes and does
' nothing unless WSREC.AutoRegist is True. All queries go through the shared myCon and WSREC.
Imports ComPublic.clsData
Imports ComPublic.clsEncrypt
Imports pelnodexCalculateStructure
Imports pelnodexCalculateStructure.EFreqType
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.Cs2002
Imports pelnodexModels.Cs9999
Imports pelnodexVarSetup
Imports pelnodexVarSetup.clsVarSetup
Imports MySql.Data.MySqlClient

Partial Module modDataSeek

#Region "수가데이터 관련 함수"
    ''' <summary>
    ''' Uses the adult dose Ilto as the upper cap.
    ''' </summary>
    Public Function ChildIlto(ByVal Wg As Double, ByVal Ilto As Double, ByVal Minwg As Double, ByVal Maxwg As Double, ByVal Addwg As Double, ByVal Minilto As Double, ByVal Addilto As Double) As Double
        Return ChildIlto(Wg, Ilto, Minwg, Maxwg, Addwg, Minilto, Addilto, Ilto)
    End Function
    ''' <summary>
    ''' Worked example: Wg=17, Minwg=10, Maxwg=30, Addwg=5, Minilto=2, Addilto=0.5, maxIlto=4. Then
    ''' Acnt=Round(7/5)=1 and the result is 2+0.5×1=2.5, which is under the cap and rounded to 4
    ''' places.
    ''' </summary>
    Public Function ChildIlto(ByVal Wg As Double, ByVal Ilto As Double, ByVal Minwg As Double, ByVal Maxwg As Double, ByVal Addwg As Double, ByVal Minilto As Double, ByVal Addilto As Double, ByVal maxIlto As Double) As Double
        '소아용량계산 및 상한용량
        Dim Acnt As Int32
        Dim Rsilto As Double
        ' A zero or negative cap counts as no explicit cap, so the adult dose becomes the ceiling.
        If maxIlto <= 0 Then
            maxIlto = Ilto
        End If
        ' A weight at or below Minwg gets Minilto. A weight above Maxwg gets Ilto as given,
        ' without the cap or the rounding applied in the band branch.
        If Wg <= Minwg Then
            ChildIlto = Minilto
        ElseIf Wg > Maxwg Then
            ChildIlto = Ilto
        Else
            Acnt = Round((Wg - Minwg) / Addwg)
            Rsilto = Minilto + (Addilto * Acnt)
            ' A negative Addilto could push the result below the minimum dose, so it is raised
            ' back to Minilto.
            If Rsilto < Minilto Then Rsilto = Minilto
            If Rsilto > maxIlto Then
                Rsilto = maxIlto
            End If
            ChildIlto = RoundD(Rsilto, 4)
        End If
    End Function

    ''' <summary>
    ''' Calls dpSearch on clsSeek from cspSeek.dll and returns sHelpData after the call. The same
    ''' string is passed in both the third and the fifth argument positions.
    ''' </summary>
    Public Function dpCodeShow(ByVal dpGubun As String) As String
        Dim sHelpData As String = ""
        sHelpData = ""
        Call DllReflection("cspSeek.dll", "clsSeek").dpSearch(WSREC, myCon, sHelpData, dpGubun, sHelpData)
        dpCodeShow = sHelpData
    End Function
    ''' <summary>
    ''' Works like dpCodeShow, but returns dpSearch's result as a Boolean and hands the code back
    ''' through dpCode.
    ''' </summary>
    Public Function dpCodeRead(ByVal dpGubun As String, ByRef dpCode As String) As Boolean
        Dim Objet As Object
        Objet = DllReflection("cspSeek.dll", "clsSeek")
        dpCode = ""
        dpCodeRead = Objet.dpSearch(WSREC, myCon, dpCode, dpGubun, dpCode)
    End Function

    ''' <summary>
    ''' Reads the completed visits (jd_check '2') for the given Jinchal and day, then passes the
    ''' chart, time and jd_etc9 on to Goodoc_Setting with the caller's jdCheck.
    ''' </summary>
    Public Sub jinryoComplete(ByVal Jinchal As String, ByVal Ymd As String, ByVal jdCheck As String, Optional ByVal Chart As String = "", Optional ByVal Yuhyung As String = "", Optional ByVal clsGoodoc As Object = Nothing)
        Dim Sql As String
        '2022-06-23 진료종료 요청 시 Goodoc 체크
        Dim goodocCheck As String = Nothing
        Dim jdHnTimeEtc9 As Tuple(Of String, String, String) = Nothing
        Try
            Sql = "SELECT jd_chart, jd_time, jd_etc6, jd_etc9 FROM jd 
              WHERE jd_ymd = @Ymd 
              AND jd_check = '2' 
              AND jd_jinchal = @Jinchal "
            ' The optional filters are added only when they are non-blank. The anonymous parameter
            ' object still carries all four values either way.
            If Trim(Chart) <> "" Then
                Sql += " AND jd_chart = @Chart "
            End If
            If Trim(Yuhyung) <> "" Then
                Sql += " AND jd_yuhyung = @Yuhyung "
            End If
            Dim dd = DpQuery(Of pelnodexModels.Cs2002.Jd)(myCon, Sql, New With {Ymd, Jinchal, Chart, Yuhyung}, "cs2002")
            ' When several rows match, only the last row's values remain in the tuple and in
            ' goodocCheck.
            For Each jd In dd
                Dim hn As String = jd.Chart
                Dim time As String = jd.Time
                goodocCheck = jd.Etc6
                Dim etc9 As String = jd.Etc9
                jdHnTimeEtc9 = Tuple.Create(hn, time, etc9)
            Next
            If clsGoodoc IsNot Nothing Then
                Goodoc_Setting(jdCheck, jdHnTimeEtc9.Item1, Jinchal, goodocCheck, jdHnTimeEtc9.Item2, clsGoodoc, jdHnTimeEtc9.Item3)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <param name="Ymd">2022.07.07 oracle 이관 관련 함수 변경</param>
    ''' <param name="Chart">2022.07.07 oracle 이관 관련 함수 변경</param>
    ''' <param name="Yuhyung">2022.07.07 oracle 이관 관련 함수 변경</param>
    ''' <param name="Jinchal">2022.07.07 oracle 이관 관련 함수 변경</param>
    Public Sub jinryoIngUpdate(ByVal Jinchal As String, ByVal Ymd As String, ByVal jdCheck As String, Optional ByVal Chart As String = "", Optional ByVal Yuhyung As String = "", Optional ByVal clsGoodoc As Object = Nothing, Optional ByVal isTTSCall As Boolean = False)
        Dim Sql As String
        '2022-06-23 진료중 요청 시 Goodoc 체크
        Dim goodocCheck As String = Nothing
        Dim jdHnTimeEtc9 As Tuple(Of String, String, String) = Nothing
        ' Only rows in the opposite state are updated. Setting "3" moves rows that are currently
        ' '0', and any other jdCheck moves rows that are currently '3'. For example, jdCheck "0"
        ' turns '3' rows into '0'.
        Sql = String.Format("
UPDATE jd SET 
  jd_check = '{0}' ", EscapeSqlValue(jdCheck))
        ' A TTS-triggered call also stamps jd_etc5 with 'A' in the same statement.
        If isTTSCall Then
            Sql += "
, jd_etc5 = 'A' "
        End If
        Sql += String.Format("
WHERE jd_ymd = '{0}' 
AND jd_jinchal = '{1}' 
AND jd_check = '{2}' ", EscapeSqlValue(Ymd), EscapeSqlValue(Jinchal), If(jdCheck = "3", "0", "3"))
        If Trim(Chart) <> "" Then
            Sql += String.Format(" AND jd_chart = '{0}' ", EscapeSqlValue(Chart))
        End If
        If Trim(Yuhyung) <> "" Then
            Sql += String.Format(" AND jd_yuhyung = '{0}' ", EscapeSqlValue(Yuhyung))
        End If
        ' The update runs before the read-back, so the SELECT below sees the new state '3'.
        My_EXECUTE(myCon, Sql, WSREC.DBDir)
        ' Only a move to '3' reads the row back. For other states the tuple and goodocCheck stay
        ' Nothing, so control reaches the Else branch below.
        If jdCheck = "3" Then
            Sql = String.Format("SELECT jd_chart, jd_time, jd_etc6, jd_etc9 FROM jd 
                    WHERE jd_ymd = '{0}' 
                    AND jd_check = '3' 
                    AND jd_jinchal = '{1}' ", EscapeSqlValue(Ymd), EscapeSqlValue(Jinchal))
            If Trim(Chart) <> "" Then
                Sql += String.Format(" AND jd_chart = '{0}' ", EscapeSqlValue(Chart))
            End If
            If Trim(Yuhyung) <> "" Then
                Sql += String.Format(" AND jd_yuhyung = '{0}' ", EscapeSqlValue(Yuhyung))
            End If
            Dim dr2 As MySqlDataReader = MyReader(myCon, Sql, WSREC.DBDir)
            ' Only the first matching row is used.
            If dr2.HasRows Then
                dr2.Read()
                Dim hn As String = Trim(dr2.Item("jd_chart") & "")
                Dim jdTime As String = Trim(dr2.Item("jd_time") & "")
                goodocCheck = Trim(dr2.Item("jd_etc6") & "")
                Dim jdEtc9 As String = Trim(dr2.Item("jd_etc9") & "")
                jdHnTimeEtc9 = Tuple.Create(hn, jdTime, jdEtc9)
            End If
            dr2.Close()
            dr2.Dispose()
        End If
        Dim gdJupsuId As String = ""
        ' goodocCheck can be "1" here only after a jdCheck "3" read-back found a row. In that case
        ' the stored jd_etc9 is sent as the receipt id.
        If goodocCheck = "1" Then
            If jdHnTimeEtc9 IsNot Nothing Then
                gdJupsuId = jdHnTimeEtc9.Item3
                Goodoc_Setting(jdCheck, jdHnTimeEtc9.Item1, Jinchal, goodocCheck, jdHnTimeEtc9.Item2, clsGoodoc, gdJupsuId)
            End If
        Else
            ' This branch is reached when the read-back found no row or jd_etc6 was not "1".
            ' Passing "0" limits Goodoc_Setting to its leading 104 call.
            If jdCheck = "3" Then
                '대기로 변할때
                Goodoc_Setting(jdCheck, Chart, Jinchal, "0", Nothing, clsGoodoc, gdJupsuId)
            ElseIf jdCheck <> "3" Then
                ' GoodDoc_Check looks for a matching row still in state '3'. If it finds none it
                ' returns "", and Goodoc_Setting then takes its non-"1" path.
                goodocCheck = GoodDoc_Check(Ymd, Chart, Yuhyung, Jinchal)
                Goodoc_Setting(jdCheck, Chart, Jinchal, goodocCheck, Nothing, clsGoodoc, gdJupsuId)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks at today's rows for the chart, using the database clock, where jd_etc14 is '1' and
    ''' jd_check is not '4'. Only the newest row by jd_time is used. JupsuID takes jd_etc15, and
    ''' ddnonftf is True unless jd_ddnonftf is "1". The function returns a boxed True only when that
    ''' row's jd_check is '2'. With no row, both ByRef arguments stay unchanged and the result is
    ''' False.
    ''' </summary>
    Friend Function Ddocdoc_JinComplete(ByRef JupsuID As String, ByVal jdCheck As String, ByVal Chart As String, ByVal Ymd As String, ByRef ddnonftf As Boolean) As Object
        Dim ssQuery As String
        Dim jdAlim As Boolean
        ssQuery = String.Format(" SELECT jd_check, jd_etc14, jd_etc15, jd_ddnonftf FROM jd
                WHERE jd_ymd = DATE_FORMAT(now(), '%Y%m%d') 
                AND jd_chart = '{0}' 
                AND jd_check <> '4'
                AND jd_etc14 = '1'
                order by jd_time desc", EscapeSqlValue(Chart))

        Dim tempTable As DataTable = My_SELECT(myCon, ssQuery, WSREC.DBDir)
        If tempTable.Rows.Count <> 0 Then
            'C08으로 등록 필요
            If tempTable.Rows(0)("jd_check") = "2" Then
                jdAlim = True
            Else
                jdAlim = False
            End If
            If tempTable.Rows(0)("jd_ddnonftf") <> "1" Then
                ddnonftf = True
            Else
                ddnonftf = False
            End If
            JupsuID = tempTable.Rows(0).Item("jd_etc15")
        End If
        If jdAlim Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' A blank chart returns "" without running a query. Yuhyung is always compared, so a blank
    ''' value matches only rows whose jd_yuhyung equals ''.
    ''' </summary>
    Private Function GoodDoc_Check(ByVal Ymd As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String) As String
        If Chart = "" Then Return ""
        Dim rtnVal As String = ""
        Dim ssQuery As String = ""
        Dim tempTable As DataTable
        ssQuery = " SELECT jd_etc6 FROM jd "
        ssQuery += " WHERE jd_ymd = '" & EscapeSqlValue(Ymd) & "' "
        ssQuery += " AND jd_chart = '" & EscapeSqlValue(Chart) & "' "
        ssQuery += " AND jd_yuhyung = '" & EscapeSqlValue(Yuhyung) & "' "
        ssQuery += " AND jd_jinchal = '" & EscapeSqlValue(Jinchal) & "' "
        ssQuery += " AND jd_check = '3' "
        tempTable = My_SELECT(myCon, ssQuery, WSREC.DBDir)
        If tempTable.Rows.Count > 0 Then
            rtnVal = Trim(tempTable.Rows(0).Item("jd_etc6") & "")
        End If
        tempTable.Dispose()
        tempTable = Nothing
        Return rtnVal
    End Function
    ''' <summary>
    ''' Nothing becomes an empty literal. Otherwise MySqlHelper.EscapeString escapes quote and
    ''' backslash characters so the value can sit between the single quotes the callers write around
    ''' it.
    ''' </summary>
    Private Function EscapeSqlValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function
    Friend Sub Goodoc_Setting(ByVal jdCheck As String, ByVal Chart As String, ByVal Jinchal As String, ByVal GoodocChk As String, ByVal JdTime As String, ByVal clsGoodoc As Object, Optional ByVal gdJupsuId As String = "")
        ' Without a chart there is nothing to report, so the method returns before checking
        ' AutoRegist.
        If Trim(Chart) = "" Then Exit Sub
        If WSREC.AutoRegist = True Then
            Dim jdBeAction As String = ""
            Select Case jdCheck
                Case "3"
                    jdBeAction = "C08" '대기
                Case "2"
                    jdBeAction = "F05" '완료
                Case "0"
                    jdBeAction = "C04" 'Request Jinryo
                ' Any state other than "3", "2" or "0" sends nothing.
                Case Else
                    Exit Sub
            End Select

            Try
                If clsGoodoc IsNot Nothing Then
                    ' Every mapped action first sends code 104 for the Jinchal.
                    If jdBeAction = "F05" Or jdBeAction = "C08" Or jdBeAction = "C04" Then
                        clsGoodoc.Goodoc_DataInput(104, "", "", Jinchal, "")
                    End If
                    ' When GoodocChk is "1", C08 sends code 0 and F05 sends code 1, each with the
                    ' receipt id and each followed by another 104. C04 sends nothing more.
                    If GoodocChk = "1" Then
                        If jdBeAction = "C08" Then
                            clsGoodoc.Goodoc_DataInput(0, gdJupsuId, Chart, Jinchal, jdBeAction)
                            clsGoodoc.Goodoc_DataInput(104, "", "", Jinchal, "")
                        End If
                        If jdBeAction = "F05" Then
                            clsGoodoc.Goodoc_DataInput(1, gdJupsuId, Chart, Jinchal, jdBeAction)
                            clsGoodoc.Goodoc_DataInput(104, "", "", Jinchal, "")
                        End If
                    ElseIf jdBeAction = "F05" Then
                        clsGoodoc.Goodoc_DataInput(104, "", "", Jinchal, "")
                    End If
                End If
            Catch ex As Exception
                ' Failures from the late-bound calls are shown to the user with Msg and are not
                ' passed up to the caller.
                Msg(ex.Message, MessageBoxButtons.OK, 1, "")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns False only for a blank chart. Otherwise it returns True whether AutoRegist is set or
    ''' the calls succeed. When GoodocChk is "1" it sends 102 with the receipt id, followed by 104.
    ''' </summary>
    Friend Function Goodoc_Cancel(ByVal Chart As String, ByVal Jinchal As String, ByVal jdTime As String, ByVal gdJupsuId As String, ByVal GoodocChk As String, Optional ByVal clsGoodoc As Object = Nothing) As Boolean
        If Trim(Chart) = "" Then Return False
        If WSREC.AutoRegist = True Then
            Try
                If clsGoodoc IsNot Nothing Then
                    If GoodocChk = "1" Then
                        clsGoodoc.Goodoc_DataInput(102, gdJupsuId, Chart, Jinchal, "")
                        clsGoodoc.Goodoc_DataInput(104, "", "", Jinchal, "")
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        Return True
    End Function
    ''' <summary>
    ''' Sends only code 104 for the Jinchal, under the same chart and AutoRegist conditions as
    ''' Goodoc_Cancel, and returns True whenever a chart is given.
    ''' </summary>
    Friend Function Goodoc_CancelConfirm(ByVal Chart As String, ByVal Jinchal As String, Optional ByVal clsGoodoc As Object = Nothing) As Boolean
        If Trim(Chart) = "" Then Return False
        If WSREC.AutoRegist = True Then
            Try
                If clsGoodoc IsNot Nothing Then
                    clsGoodoc.Goodoc_DataInput(104, "", "", Jinchal, "")
                End If
            Catch ex As Exception
            End Try
        End If
        Return True
    End Function
#End Region

End Module

' The site's base settings (BaseListR) of the maker's shared library pelnodexModCommon, read from the
' baselist table: a row per setting, bl_gubun (the group) and bl_code (the item) with bl_name and bl_value.
' A flag is on when its bl_value is 1, Y or True.
Namespace Global.pelnodexModCommon

    ''' <summary>
    ''' Read builds a fresh instance from the database on each call, and nothing here caches it.
    ''' Until a setting is found, each member keeps its declared default: flags False, the eleven
    ''' state names "", colours Black, FixedForm_MMSEName "MMSE" and FixedForm_FallGubun "".
    ''' </summary>
    Public Class BaseListRecord

        Public Class UseFlag
            Public 사용 As Boolean
        End Class
        Public Class 검안실Setting
            Public 안과검사환자연동 As Boolean
        End Class
        Public Class 투석실Setting
            Public 투석오더사용여부 As Boolean
        End Class
        Public Class 지원실Setting
            Public 약국_삭제메세지모두전송 As Boolean
        End Class
        Public Class 검진실Setting
            Public 검진사용 As Boolean
        End Class
        Public Class SocketDaemonSetting
            Public UseTClick As Boolean
        End Class

        ''' <summary>The common forms in use; the cfAdd lists are parallel: form code, order number, "1" when used.</summary>
        Public Class CfUseForm
            Public Use낙상위험도평가도구, Use낙상사고발생보고서, Use통증평가기록지, Use욕창위험도평가기록지 As Boolean
            Public UseMMSE, UseGDS, UseCDR, Use중증도판정도구 As Boolean
            Public cfAddForm As New List(Of String)
            Public cfAddNum As New List(Of Integer)
            Public cfAddUse As New List(Of String)
        End Class

        ''' <summary>The patient-state names, 1 to 10 (entry 0 unused), and their colours.</summary>
        Public PStateArr As New List(Of String)(Enumerable.Repeat("", 11))
        Public PStateColors As New List(Of Color)(Enumerable.Repeat(Color.Black, 11))
        Public MediTong As New UseFlag
        Public 수납마감 As New UseFlag
        Public 검안실 As New 검안실Setting
        Public 투석실 As New 투석실Setting
        Public 지원실 As New 지원실Setting
        Public 검진실 As New 검진실Setting
        Public SocketDaemon As New SocketDaemonSetting
        Public 공통서식사용여부 As New CfUseForm
        Public FixedForm_MMSEName As String = "MMSE"
        Public FixedForm_FallGubun As String = ""

        Friend Shared Function Read() As BaseListRecord
            Dim r As New BaseListRecord
            ' One query loads every baselist row, and the value and flag lambdas then search these
            ' rows in memory. Each lookup scans the rows in order, so when two rows share a gubun
            ' and code, the first one returned wins.
            Dim rows = modCommon.CmdTable("SELECT bl_gubun, bl_code, bl_name, bl_value FROM " & modCommon.WSREC.DBDir & ".baselist").Rows.Cast(Of DataRow)()
            Dim value = Function(g As String, c As String) As String
                            Dim row = rows.FirstOrDefault(Function(x) Trim(x("bl_gubun") & "") = g AndAlso Trim(x("bl_code") & "") = c)
                            ' A missing row, or a NULL bl_value (DBNull & "" gives ""), yields "",
                            ' which flag reads as off.
                            Return If(row Is Nothing, "", Trim(row("bl_value") & ""))
                        End Function
            ' Case is ignored through UCase, so "y" and "true" turn a flag on, while "0", "N",
            ' "yes" or a blank leave it off.
            Dim flag = Function(g As String, c As String) {"1", "Y", "TRUE"}.Contains(UCase(value(g, c)))

            For Each x In rows.Where(Function(y) Trim(y("bl_gubun") & "") = "환자상태")
                ' Val turns bl_code into the index: "3" fills entry 3, while "0", "11" or a
                ' non-numeric code (which Val makes 0) is skipped by the range check.
                Dim i As Integer = Val(x("bl_code") & "")
                If i < 1 OrElse i >= r.PStateArr.Count Then Continue For
                r.PStateArr(i) = Trim(x("bl_name") & "")
                Dim c As String = Trim(x("bl_value") & "")
                ' A blank colour keeps Black; otherwise FromHtml parses forms such as "#FF0000" or
                ' "Red", and a value it cannot parse throws out of Read.
                If c <> "" Then r.PStateColors(i) = ColorTranslator.FromHtml(c)
            Next
            r.MediTong.사용 = flag("메디통", "사용")
            r.수납마감.사용 = flag("수납마감", "사용")
            r.검안실.안과검사환자연동 = flag("검안실", "안과검사환자연동")
            r.투석실.투석오더사용여부 = flag("투석실", "투석오더사용여부")
            r.지원실.약국_삭제메세지모두전송 = flag("지원실", "약국_삭제메세지모두전송")
            r.검진실.검진사용 = flag("검진실", "검진사용")
            r.SocketDaemon.UseTClick = flag("SocketDaemon", "UseTClick")
            ' A blank MMSEName keeps the default "MMSE", whereas FallGubun is taken as it is,
            ' blank included.
            If value("공통서식", "MMSEName") <> "" Then r.FixedForm_MMSEName = value("공통서식", "MMSEName")
            r.FixedForm_FallGubun = value("공통서식", "FallGubun")
            With r.공통서식사용여부
                .Use낙상위험도평가도구 = flag("공통서식사용여부", "낙상위험도평가도구")
                .Use낙상사고발생보고서 = flag("공통서식사용여부", "낙상사고발생보고서")
                .Use통증평가기록지 = flag("공통서식사용여부", "통증평가기록지")
                .Use욕창위험도평가기록지 = flag("공통서식사용여부", "욕창위험도평가기록지")
                .UseMMSE = flag("공통서식사용여부", "MMSE")
                .UseGDS = flag("공통서식사용여부", "GDS")
                .UseCDR = flag("공통서식사용여부", "CDR")
                .Use중증도판정도구 = flag("공통서식사용여부", "중증도판정도구")
                ' Added forms: bl_code the form code, bl_name "1" when used, bl_value its order number.
                For Each x In rows.Where(Function(y) Trim(y("bl_gubun") & "") = "공통서식추가")
                    .cfAddForm.Add(Trim(x("bl_code") & ""))
                    .cfAddUse.Add(Trim(x("bl_name") & ""))
                    ' The three Adds run together for each row, so index i of cfAddForm, cfAddUse
                    ' and cfAddNum describes the same row. The lists follow row order and are not
                    ' sorted by the number, and a non-numeric bl_value gives 0.
                    .cfAddNum.Add(Val(x("bl_value") & ""))
                Next
            End With
            Return r
        End Function

    End Class

End Namespace

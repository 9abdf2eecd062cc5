' Stands in for the maker's shared library pelnodexModComRecord (also named cspModComRecord): the records of
' the specimen requests (gd) and their exam orders (ch). Only the fields the module's files use.
Namespace Global.pelnodexModComRecord

    Public Module modComRecord

        ''' <summary>One specimen request of a visit (gd row).</summary>
        Public Structure gdRecord
            Public Auto, jrAuto As Double
            Public Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd As String
            Public Gubun, sebuGubun, Chk, Jupymd, jupTime, jupChk As String
            Public Cymd, cTime, Suname, birthDay, Sex, Nai As String
            Public bsCode, erChk, spChk, snChk, teChk, okChk As String
            Public Chamgo, jinryoChk, Username, jUsername, cUsername, Etc1 As String
            Public Etc2, Etc3, Etc4, Etc5, Etc12, Dc As String
            Public Etc10, Etc6, Etc7, Etc8, Etc9, Jumin As String
            Public Time As String
        End Structure

        ''' <summary>One exam order of a specimen request (ch row).</summary>
        Public Structure chRecord
            Public gdAuto, jrAuto, jyAuto As Double
            Public Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd As String
            Public Gubun, SebuGubun, JupYmd As String
            Public Dup1, Dup As Double
            Public ysCode, Chk, Myung As String
            Public Ilto, Chongto, Haesu As Double
            Public Gumymd, subCode, subMyung, sutakChk, Jungsang, Values As String
            Public mCodeGubun, SaveChk, Yongbup, Chamgo, Username, DC As String
            Public orderDay As String
            Public orderChongto, oIlto, oHaesu, oChongto As Double
            Public oYongbup, oSutak, Progress, ProgressRtf, Etc1, Etc2 As String
            Public Etc3, Etc4, Etc5, Etc6, Etc7, Etc8 As String
            Public Etc9, Etc10, orderNumber, durNumber, psyMedi, durSend As String
            Public Etc11, Etc12, Etc13, Etc14, Etc15, addOrder As String
            Public hCode, Outage, Joje As String
        End Structure

    End Module

End Namespace

' Turns a ddRecord into one display string.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommonClass
Imports pelnodexModels.repositories

Public Class TextUtils

    Public Shared Function GetNurseStringByDdR(ddR As ddRecord) As String
        ' With Gubun "B", Myung "X", Ilto "1", Haesu "3", Chongto "3" and Yongbup "", the result
        ' is "X 1/3/3". Any other Gubun returns Myung alone.
        Return If(
            ddR.Gubun = "B",
            String.Format("{0} {1}/{2}/{3}", ddR.Myung, ddR.Ilto, ddR.Haesu, ddR.Chongto) _
            + If(ddR.Yongbup = "", "", String.Format("/{0}", ddR.Yongbup)),
            ddR.Myung)
    End Function
End Class

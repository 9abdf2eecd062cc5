' Declares plain record structures nested inside the partial form class frmByEntry, which inherits
' a DotNetBar OfficeForm and implements three interfaces. The structures carry data only, with no
' methods, and group related text fields with a few integers, flags and arrays.
Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements ComPublic.IPublicMain, ComPublic.IPublicMainBy, IByEntry

    Structure EMRCertRecord
        Dim certID As String
        Dim certPass As String
        Dim certDN As String
        Dim certNumber As String
        Dim certIndex As Integer
        Dim certYes As Boolean
        Dim certSave As Boolean
        ''' <summary>
        ''' certLib is typed Object, so it can hold any reference, and calls through it are resolved
        ''' at run time or need a cast.
        ''' </summary>
        Dim certLib As Object
    End Structure

    Structure GanhoRec
        Dim Saup As String
        Dim Chart As String
        Dim Suname As String
        Dim Ibymd As String
        Dim bsCode As String
        Dim Ymd As String
        Dim Yuhyung As String
        Dim Jinchal As String
        Dim Jumin As String
        Dim Sex As String
        Dim Nai As String
        Dim nShift As String
        Dim Teymd As String
        Dim Kwamok As String
        Dim Fymd As String
    End Structure

    ''' <summary>
    ''' Both coordinates default to 0 in a new instance.
    ''' </summary>
    Structure GhCal
        Dim GHRow As Integer
        Dim GHCol As Integer
    End Structure

    Structure LDRGInFile
        Dim Yoyangkiho As String
        Dim Jumin As String
        Dim StartYmd As String
        Dim Ibwonilsu As String
        Dim KyulKwa As String
        ''' <summary>
        ''' skCode() has no bounds, so it is Nothing until assigned or ReDim'd. Copying the
        ''' structure copies only the array reference, not its elements.
        ''' </summary>
        Dim skCode() As String
        Dim Filler As String
    End Structure

    Structure TimeStampRecord
        Dim Chk As String
        Dim User As String
        Dim uName As String
        Dim tTime As String
        Dim timeCheck As String
    End Structure

    Structure ctRecord
        ''' <summary>
        ''' Auto is the only Double field. The other identifying fields here are text.
        ''' </summary>
        Dim Auto As Double
        Dim Saup As String
        Dim Jinchal As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Ymd As String
        Dim Gubun As String
        Dim mcGubun As String
        Dim Dup As Integer
        Dim Path As String
        Dim imageFile As String
        Dim Image As String
        Dim imagePath As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim chartImageDir As String
    End Structure

    Structure durRecords
        Dim Ymd As String
        Dim Jinchal As String
        Dim tewonDay As String
        Dim docName As String
        Dim docMeonheo As String
        Dim Kwamok As String
        Dim skCode As String
        Dim Vcode As String
        Dim InOut As String
        ''' <summary>
        ''' oJy starts as Nothing, like skCode in LDRGInFile. Its element type comes from the
        ''' pelnodexCalculateStructure assembly.
        ''' </summary>
        Dim oJy() As pelnodexCalculateStructure.clsCalculateStructure.jyRecord
    End Structure

    Structure progSetRecord
        Dim psComputer As String
        Dim psProgram As String
        Dim psName As String
        Dim psIndex As String
        ''' <summary>
        ''' psSheet is the only numeric field in this record.
        ''' </summary>
        Dim psSheet As Integer
        Dim psAttribute As String
        Dim psValue As String
    End Structure

End Class

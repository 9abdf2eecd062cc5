' Declares the contract an implementer must meet, on top of ComPublic.IPublicMain, to hand its
' record structures, string settings and flags to callers through parameterless getters.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommonClass
Imports pelnodexModels.repositories

Public Interface IByEntry
    Inherits ComPublic.IPublicMain

    Function GetJr() As jrRecord
    Function GetYmd() As String
    Function GetEMRSignAuto() As String
    Function GetWeibgu() As String
    Function GetUsrR() As pelnodexVarSetup.clsVarSetup.userRecord
    Function GetWj() As wjtRecord
    Function GetIt() As ittRecord
    Function GetHanbang() As Boolean
    Function GetJINSU() As Boolean
    Function GetEMRSign() As Integer
    Function GetEMRSignFile() As String
    Function GetEMRDocSignAuto() As String
    ''' <summary>
    ''' These two are read-only properties, so callers read them without call syntax.
    ''' </summary>
    ReadOnly Property JinchalX As String
    ReadOnly Property WjX As wjtRecord

End Interface

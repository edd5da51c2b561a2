' Holds user-interface texts in English, Estonian and optionally Russian, keyed by the safStrings
' enum, and returns them in the current SAFLang with %s placeholders filled. LoadSAFStrings must
' run first, because it sizes and fills the shared strArray table through Map_Str, and SStr only
' reads that table. Missing translations fall back to English, both when loading and when reading.
Option Compare Text

Imports Mellaria.SAF.ServFunctions
Public Module UIStrings

    ''' <summary>
    ''' str_First and str_Last are bounds only, and SStr returns an empty string for them or any
    ''' value outside them.
    ''' </summary>
    Public Enum safStrings
        str_First = 0

        strTSDFileMask

        msg_ExSuccess
        msg_OverwriteFile

        msg_FolderNotFound
        str_ExpDataError
        str_ErrXML
        str_Last
    End Enum

    Dim strArray(,) As String

    Public Sub LoadSAFStrings()
        ' Rows run to str_Last and columns run from 0 to 5, so every lang constant used as a
        ' column must lie in that range.
        ReDim strArray(safStrings.str_Last, 5)

        Map_Str(safStrings.strTSDFileMask, "TSD File (*%s.xml)|*%s.xml", "TSD aruanne (*%s.xml)|*%s.xml")

        Map_Str(safStrings.msg_ExSuccess, "Data exported successfully", "Andmete eksport lõppes edukalt")
        Map_Str(safStrings.msg_OverwriteFile, "File already exists. Overwrite?", "Selline fail on juba olemas, kas kirjutada üle?")

        Map_Str(safStrings.msg_FolderNotFound, "TSD persons folder not found", "TSD isikute andmete kaust on vale")
        Map_Str(safStrings.str_ExpDataError, "Data export error", "Andmete ekspordi viga")
        Map_Str(safStrings.str_ErrXML, "Invalid XML structure", "Vigane XMLi struktuur")
    End Sub

    Public Function SStr(ByVal sID As safStrings, ByVal ParamArray Params() As Object) As String
        Dim CCnt As Integer
        Dim LastParam As Integer

        SStr = ""

        If sID > safStrings.str_First And sID < safStrings.str_Last Then
            If SAFLang >= langENG And SAFLang <= langRUS Then
                SStr = strArray(sID, SAFLang)
            End If
            If Len(SStr) = 0 Then SStr = strArray(sID, langENG)

            If UBound(Params) >= 0 Then
                ' Each %s takes the next parameter in order, and surplus parameters are appended
                ' at the end. For example, the file mask with the single parameter "1" splits into
                ' three parts and gives "TSD File (*1.xml)|*.xml", because the second %s has no
                ' parameter left.
                Dim ArrData() As String = Split(SStr, "%s")
                SStr = ""
                LastParam = UBound(Params)
                If UBound(ArrData) > LastParam Then LastParam = UBound(ArrData)
                For CCnt = 0 To LastParam
                    If CCnt <= UBound(ArrData) Then
                        SStr += ArrData(CCnt)
                    End If
                    If CCnt <= UBound(Params) Then
                        SStr += Convert.ToString(Params(CCnt))
                    End If
                Next
            End If
        Else
            SStr = ""
        End If
    End Function

    Private Sub Map_Str(ByRef sID As safStrings, ByRef s_Eng As String, ByRef s_Est As String, Optional ByRef s_Rus As String = "")
        strArray(sID, langENG) = s_Eng
        strArray(sID, langEST) = If(Len(s_Est) > 0, s_Est, s_Eng)
        strArray(sID, langRUS) = If(Len(s_Rus) > 0, s_Rus, s_Eng)

    End Sub

End Module

Imports Mellaria.SAF
Imports Mellaria.SAF.SAFTSDExpNET

''' <summary>
''' SStr reads the shared SAFLang, so each pass prints in that language.
''' </summary>
Module Program

    Sub Main()
        LoadSAFStrings()
        For Each lang In {langENG, langEST}
            SAFLang = lang
            Console.WriteLine(SStr(safStrings.msg_ExSuccess))
            ' English gives "TSD File (*_2026.xml)|*.xml".
            Console.WriteLine(SStr(safStrings.strTSDFileMask, "_2026"))
        Next
    End Sub

End Module

' Outside the root namespace, where the Imports line in UIStrings.vb looks for it.
Namespace Global.Mellaria.SAF

    Public Module ServFunctions

        Public Const langENG As Integer = 0
        Public Const langEST As Integer = 1
        Public Const langRUS As Integer = 2

        ' The current language of SStr; English unless a caller sets it.
        Public SAFLang As Integer = langENG

    End Module

End Namespace

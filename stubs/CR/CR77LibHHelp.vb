' Stand-in for the maker's help-viewer library CR77LibHHelp: there is no help viewer, so it tells where the help file is.
Option Strict Off
Option Explicit On

Namespace CR77LibHHelp

    Public Module CR77LibHHelpGeral

        ''' <summary>Shows the help file's path (and whether it exists) in a plain message.</summary>
        Public Sub CR_s77ObtemAjuda(arquivo As String)
            Dim existe As Boolean = arquivo <> "" AndAlso System.IO.File.Exists(arquivo)
            VBLibrary.VB6Dialogs.Ask("Arquivo de ajuda: " & arquivo & vbNewLine & If(existe, "(o visualizador de ajuda não está disponível nesta instalação)", "(arquivo não encontrado)"), MsgBoxStyle.Information, "Ajuda")
        End Sub

    End Module

End Namespace

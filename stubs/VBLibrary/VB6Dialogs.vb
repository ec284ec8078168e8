' Stand-in for the VB6 migration run-time library: the one place every message box of the program passes through (tests may answer it).

Namespace VBLibrary

    Public Module VB6Dialogs

        ''' <summary>When set (tests only), answers every message box instead of showing it: (prompt, style, title) → answer.</summary>
        Public Answerer As Func(Of String, MsgBoxStyle, String, MsgBoxResult)

        ''' <summary>Shows a message box, or hands it to the Answerer when one is set.</summary>
        Public Function Ask(prompt As String, style As MsgBoxStyle, title As String) As MsgBoxResult
            If Answerer IsNot Nothing Then
                Return Answerer(prompt, style, title)
            End If
            Return MsgBox(prompt, style, title)
        End Function

    End Module

End Namespace

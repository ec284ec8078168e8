' Stand-in for the VB6 migration run-time library: the VB6 fixed-length string (String * n).

Namespace VBLibrary

    Public Class VB6FixedString

        Private ReadOnly mLength As Integer
        Private mValue As String

        Public Sub New(length As Integer)
            mLength = length
            mValue = New String(" "c, length)
        End Sub

        ''' <summary>The text, always exactly Length characters: longer text is cut, shorter is padded with spaces.</summary>
        Public Property Value As String
            Get
                Return mValue
            End Get
            Set(v As String)
                If v Is Nothing Then v = ""
                If v.Length >= mLength Then
                    mValue = v.Substring(0, mLength)
                Else
                    mValue = v.PadRight(mLength)
                End If
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return mValue
        End Function

    End Class

End Namespace

' Stand-in for the maker's Win32 wrapper library CR77LibWAPI (tick count, last input time, "is a window running"): measured by the stand-in itself with a message filter, no Windows DLLs.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Namespace CR77Lib

    ''' <summary>Last user input: dwTime is the tick count (ms) of the last keyboard or mouse input.</summary>
    Public Structure LASTINPUTINFO
        Public cbSize As Integer
        Public dwTime As Integer
    End Structure

End Namespace

Namespace CR77LibWAPI

    Public Module CR77LibWAPIGeral

        ''' <summary>
        ''' Folder where the stand-in programs the module starts (e.g. the calculator stand-in,
        ''' stubs/Calc) register their window title in a file holding their process id while open.
        ''' </summary>
        Public ReadOnly PastaProgramas As String = IO.Path.Combine(IO.Path.GetTempPath(), "CRProgramas")

        Private mUltimaEntrada As Integer = Environment.TickCount
        Private mFiltro As FiltroEntrada

        ''' <summary>Milliseconds since the system started (wraps like the Win32 counter).</summary>
        Public Function GetTickCount() As Integer
            Return Environment.TickCount
        End Function

        ''' <summary>Fills dwTime with the tick count of the last keyboard/mouse input seen by the application.</summary>
        Public Function GetLastInputInfo(ByRef info As CR77Lib.LASTINPUTINFO) As Boolean
            info.dwTime = mUltimaEntrada
            Return True
        End Function

        ''' <summary>True when an open form of this process, or a running stand-in program, has that title.</summary>
        Public Function CR_f76Executando(titulo As String) As Boolean
            Dim arquivo As String = IO.Path.Combine(PastaProgramas, titulo)
            If IO.File.Exists(arquivo) Then
                Try
                    Diagnostics.Process.GetProcessById(CInt(IO.File.ReadAllText(arquivo)))
                    Return True
                Catch ex As Exception
                    ' The program ended without removing its file.
                End Try
            End If
            For Each f As Form In Application.OpenForms
                If String.Equals(f.Text, titulo, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        ''' <summary>Starts recording the time of user input (called by CR_f77BootUp).</summary>
        Friend Sub IniciaMedicao()
            mUltimaEntrada = Environment.TickCount
            If mFiltro Is Nothing Then
                mFiltro = New FiltroEntrada
                Application.AddMessageFilter(mFiltro)
            End If
        End Sub

        ''' <summary>Records the tick of every keyboard and mouse message; lets them all through.</summary>
        Private Class FiltroEntrada
            Implements IMessageFilter

            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                ' WM_KEYFIRST..WM_KEYLAST (&H100-&H109), WM_MOUSEFIRST..WM_MOUSELAST (&H200-&H20E)
                If (m.Msg >= &H100 AndAlso m.Msg <= &H109) OrElse (m.Msg >= &H200 AndAlso m.Msg <= &H20E) Then
                    mUltimaEntrada = Environment.TickCount
                End If
                Return False
            End Function
        End Class

    End Module

End Namespace

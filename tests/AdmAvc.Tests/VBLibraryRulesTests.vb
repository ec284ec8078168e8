Imports Xunit

''' <summary>The VB6 rules of the VBLibrary stand-in that the program relies on (DESIGN.md "VBLibrary rules").</summary>
Public Class VBLibraryRulesTests

    ''' <summary>A tiny form built like the program's designers: elements named _NNN, arrays listed out of order.</summary>
    Private Class ArrayForm
        Inherits VBLibrary.VB6Form

        Public WithEvents opt_000 As VBLibrary.VB6OptionButton
        Public WithEvents opt_002 As VBLibrary.VB6OptionButton
        Public WithEvents cmd_001 As VBLibrary.VB6CommandButton
        Public opt As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
        Public cmd As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
        Public Log As New List(Of String)

        Public Sub New()
            MyBase.New()
            InitializeComponents()
        End Sub

        Protected Overrides Sub InitializeComponents()
            ObjectIsInitializing = True
            opt_000 = New VBLibrary.VB6OptionButton() With {.Name = "opt_000"}
            opt_002 = New VBLibrary.VB6OptionButton() With {.Name = "opt_002", .Checked = True}
            cmd_001 = New VBLibrary.VB6CommandButton() With {.Name = "cmd_001"}
            Controls.AddRange(New Control() {opt_000, opt_002, cmd_001})
            opt = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opt_002, opt_000})
            cmd = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmd_001})
            ObjectIsInitializing = False
        End Sub

        Private Sub opt_Click(ByRef Index As Short)
            Log.Add("opt" & Index)
        End Sub

        Private Sub cmd_click(ByRef Index As Short)
            Log.Add("cmd" & Index)
        End Sub
    End Class

    <Fact>
    Public Sub ControlArrayIsIndexedByNameSuffixAndJoinsHandlersByName()
        Using f As New ArrayForm()
            Assert.Same(f.opt_002, f.opt(2))
            Assert.Same(f.opt_000, f.opt(0))
            Assert.Throws(Of IndexOutOfRangeException)(Function() f.opt(1))
            Assert.Empty(f.Log) ' the designer's Checked = True is no click
            f.cmd(1).Value = True
            Assert.Equal({"cmd1"}, f.Log)
        End Using
    End Sub

    <Fact>
    Public Sub OptionButtonValueTrueFiresClickOnce()
        Using f As New ArrayForm()
            f.opt(0).Value = True
            Assert.Equal({"opt0"}, f.Log)
            Assert.False(f.opt(2).Value)
        End Using
    End Sub

    <Fact>
    Public Sub FormPositionAndSizeAreTwips()
        Using f As New ArrayForm()
            f.Left = 1500
            f.Width = 4500
            Assert.Equal(100, f.Location.X)
            Assert.Equal(300, f.Size.Width)
            Assert.Equal(4500.0F, f.Width)
            Assert.Equal(f.ClientSize.Height * 15.0F, f.ScaleHeight)
        End Using
    End Sub

    <Fact>
    Public Sub Format6UsesTheProgramsFormatsInPtBR()
        VBLibrary.VisualBasic6_Support.EnsureVB6LibraryInitialization()
        Assert.Equal("1.234,50", VBLibrary.VB6Methods.Format6(1234.5, "#,##0.00"))
        Assert.Equal("05", VBLibrary.VB6Methods.Format6(5S, "0#"))
        Assert.Equal("2005/01", VBLibrary.VB6Methods.Format6(200501, "####\/0#"))
        Assert.Equal("31/12/2005", VBLibrary.VB6Methods.Format6(#12/31/2005#, "dd/mm/yyyy"))
        Assert.Equal(1234.57, CDbl(VBLibrary.VB6Methods.Format6(1234.567, "#,##0.00")))
    End Sub

End Class

Imports Xunit

''' <summary>Rules of the run-time stand-in's grid, tab, tree, toolbar and timer controls that the forms rely on.</summary>
Public Class VBLibraryGridTests

    ' Exposes a mouse click on a point of the grid, as the user would make it.
    Private Class ClickableGrid
        Inherits VBLibrary.VB6MSFlexGrid
        Public Sub ClickAt(x As Integer, y As Integer)
            Dim e As New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
            OnMouseDown(e)
            OnMouseUp(e)
            OnClick(e)
        End Sub
    End Class

    <Fact>
    Public Sub Grid_TextMatrix_its_accessor_methods_and_Text_reach_the_same_cells()
        Dim g As New VBLibrary.VB6MSFlexGrid()
        g.Rows = 3
        g.Cols = 4
        g.TextMatrix(2, 3) = "x"
        g.set_TextMatrix(1, 1, "y")
        Assert.Equal("x", g.get_TextMatrix(2, 3))
        g.Row = 1
        g.Col = 1
        Assert.Equal("y", g.Text)
        g.Text = 42
        Assert.Equal("42", g.TextMatrix(1, 1))
        Assert.Equal(3, g.Rows)
        Assert.Equal(4, g.Cols)
        Assert.ThrowsAny(Of Exception)(Function() g.TextMatrix(3, 0))
    End Sub

    <Fact>
    Public Sub Grid_ColWidth_and_control_size_are_in_twips()
        Dim g As New VBLibrary.VB6MSFlexGrid()
        g.Size = New System.Drawing.Size(200, 100)
        g.ColWidth(1) = 1500
        g.set_ColWidth(0, 750)
        Assert.Equal(1500, g.get_ColWidth(1))
        Assert.Equal(750, g.ColWidth(0))
        Assert.Equal(3000.0F, g.Width)
        Assert.Equal(1500.0F, g.Height)
    End Sub

    <Fact>
    Public Sub Grid_Click_comes_after_Row_and_Col_move_to_the_clicked_cell_and_code_moves_do_not_click()
        Dim g As New ClickableGrid()
        g.Size = New System.Drawing.Size(300, 200)
        g.Rows = 10
        g.Cols = 3
        g.ColWidth(0) = 600  ' 40 px
        g.ColWidth(1) = 1200 ' 80 px
        Dim seen As New List(Of String)
        AddHandler g.Click, Sub() seen.Add(g.Row & "," & g.Col)
        g.Row = 5
        g.Col = 2
        Assert.Empty(seen)
        g.ClickAt(40 + 80 + 10, 3 * g.RowHeight(0) \ 15 + 2)
        Assert.Equal({"3,2"}, seen.ToArray())
        Assert.Equal(3, g.RowSel)
    End Sub

    <Fact>
    Public Sub SSTab_setting_Tab_raises_Click_with_the_previous_tab()
        Dim t As New VBLibrary.VB6SSTab()
        For i As Integer = 0 To 2
            t.Controls.Add(New TabPage("T" & i))
        Next
        Dim seen As New List(Of String)
        AddHandler t.Click, Sub(ByRef previous As Short) seen.Add(previous & ">" & t.Tab)
        t.Tab = 2
        t.Tab = 1
        t.Tab = 1
        Assert.Equal({"0>2", "2>1"}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub SSTab_hidden_tabs_keep_their_index()
        Dim t As New VBLibrary.VB6SSTab()
        For i As Integer = 0 To 2
            t.Controls.Add(New TabPage("T" & i))
        Next
        t.TabVisible(1) = False
        t.Tab = 2
        Assert.Equal(2, CInt(t.Tab))
        Assert.False(t.TabVisible(1))
        t.TabVisible(1) = True
        Assert.Equal("T1", t.TabPages(1).Text)
        Assert.Equal(2, CInt(t.Tab))
    End Sub

    <Fact>
    Public Sub Nodes_are_1_based_and_Add_with_tvwChild_hangs_the_node_under_its_relative()
        Dim tv As New VBLibrary.VB6TreeView()
        Dim root As VBLibrary.VB6Node = tv.Nodes.Add(, 2, "Root", "Raiz", 0, 0)
        Dim child As VBLibrary.VB6Node = tv.Nodes.Add("Root", 4, "F1", "Filho", 0, 0)
        Assert.Equal(2, tv.Nodes.Count)
        Assert.Same(root, tv.Nodes.Item(1))
        Assert.Same(child, tv.Nodes("F1"))
        Assert.Same(root, child.Parent)
        Assert.Null(root.Parent)
        Assert.Equal("F1", tv.Nodes(2).Key)
        Assert.ThrowsAny(Of Exception)(Function() tv.Nodes.Add("Root", 4, "F1", "Outro"))
        Assert.ThrowsAny(Of Exception)(Function() tv.Nodes.Add("Nenhum", 4, "F2", "Outro"))
    End Sub

    <Fact>
    Public Sub Toolbar_Buttons_are_1_based_with_keys_from_the_item_tags()
        Dim strip As New ToolStrip()
        strip.Items.Add(New ToolStripButton() With {.Tag = "Key" & vbCr & "SAI" & vbLf})
        strip.Items.Add(New ToolStripSeparator() With {.Tag = "Style" & vbCr & "3" & vbLf})
        strip.Items.Add(New ToolStripButton() With {.Tag = "Key" & vbCr & "EMPRESA" & vbLf})
        Dim bar As New VBLibrary.VB6Toolbar()
        bar.ToolStrip = strip
        Assert.Equal(3, bar.Buttons.Count)
        Assert.Equal("SAI", bar.Buttons.Item(1).Key)
        bar.Buttons("EMPRESA").Enabled = False
        Assert.False(strip.Items(2).Enabled)
        Dim clicked As String = ""
        AddHandler bar.ButtonClick, Sub(b As VBLibrary.VB6Button) clicked = b.Key
        strip.Items(0).PerformClick()
        Assert.Equal("SAI", clicked)
    End Sub

    <Fact>
    Public Sub Timer_ticks_only_while_Interval_is_above_0()
        Dim t As New VBLibrary.VB6Timer(Nothing)
        Dim ticks As Integer = 0
        AddHandler t.Timer, Sub() ticks += 1
        Pump(200)
        Assert.Equal(0, ticks)
        t.Interval = 20
        Pump(400)
        Assert.True(ticks > 0)
        t.Interval = 0
        Dim stopped As Integer = ticks
        Pump(200)
        Assert.Equal(stopped, ticks)
    End Sub

    Private Shared Sub Pump(milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

End Class

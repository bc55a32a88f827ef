' Sets up a grid form when it is first shown. It colors the form, panel, toolbar and grid
' selection from four color strings held in glowna, fills a one-letter choice box and clears the
' labels, then loads the grid through wstaw_do_dgw. The grid sorts its first column as dates and
' its fifth as numbers, and todatenull and notnull map empty cells to fallback values before
' conversion. Keyboard shortcuts on the grid call the toolbar button handlers directly, so a key
' and its button share one code path.
Partial Public Class form3
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripLabel10 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TextBox55 As System.Windows.Forms.TextBox
    Friend WithEvents waga_box As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TextBox45 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox58 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator

    Private Sub form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub form3_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        If System.IO.File.Exists("syriria.txt") Then
        End If
        ' Each color string is read as three three-character numbers at characters 1–3, 5–7 and
        ' 9–11. For example, 255, 128 and 000 in those places give RGB 255, 128, 0. A non-numeric
        ' field makes CInt throw, and a value above 255 makes FromArgb throw.
        Me.BackColor = System.Drawing.Color.FromArgb(CInt(Mid(glowna.kolor1, 1, 3)), CInt(Mid(glowna.kolor1, 5, 3)), CInt(Mid(glowna.kolor1, 9, 3)))
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CInt(Mid(glowna.kolor2, 1, 3)), CInt(Mid(glowna.kolor2, 5, 3)), CInt(Mid(glowna.kolor2, 9, 3)))
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CInt(Mid(glowna.kolor3, 1, 3)), CInt(Mid(glowna.kolor3, 5, 3)), CInt(Mid(glowna.kolor3, 9, 3)))
        Me.DataGridView1.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CInt(Mid(glowna.kolor4, 1, 3)), CInt(Mid(glowna.kolor4, 5, 3)), CInt(Mid(glowna.kolor4, 9, 3)))
        Button1.Visible = False
        wylacz()

        czysc()

        ComboBox1.Items.Add("P")
        ComboBox1.Items.Add("G")
        ComboBox1.Items.Add("B")
        ComboBox1.Items.Add("C")
        ComboBox1.Items.Add("T")
        ComboBox1.Items.Add("F")
        ComboBox1.Items.Add("K")
        ComboBox1.Items.Add("H")
        ' Index 0 selects "P", the first of the eight letters added above, so the box never starts
        ' with no selection.
        ComboBox1.SelectedIndex = 0
        ToolStripLabel10.Text = "0"
        Label14.Text = ""
        Label15.Text = ""
        Label16.Text = ""
        Me.wstaw_do_dgw()
        ' The selection handler is run once by hand after wstaw_do_dgw fills the grid, passing on
        ' the Shown event's own arguments, so it sees the grid's starting selection.
        Me.DataGridView1_SelectionChanged(sender, e)

    End Sub

    Private Sub dataGridView1_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles DataGridView1.SortCompare
        ' For every column except 0 and 4, Handled stays False and the grid uses its default
        ' comparison.
        If Not e.Column.Index = 0 And Not e.Column.Index = 4 Then
            Return ' do not handle sort for other than 'date and price'

        ElseIf e.Column.Index = 4 Then
            Try
                ' Empty cells count as 0, and equal prices give 0. If a value fails to convert,
                ' Handled stays False and the grid's default comparison is used.
                e.SortResult = CDbl([notnull](e.CellValue1)).CompareTo(CDbl([notnull](e.CellValue2)))
                e.Handled = True
            Catch
            End Try
        ElseIf e.Column.Index = 0 Then

            Try
                ' The empty check applies to the text returned by glowna.txt_to_date2. An empty
                ' result becomes 01/01/1001, so it sorts before ordinary dates in ascending order.
                ' If either value cannot be made into a date, Handled stays False.
                e.SortResult = Date.Compare(CDate(todatenull(glowna.txt_to_date2(e.CellValue1))), CDate(todatenull(glowna.txt_to_date2(e.CellValue2))))
                e.Handled = True
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Under VB's late-bound comparison, Nothing and an empty string both count as empty here. Any
    ''' other value is returned unchanged for the caller to convert.
    ''' </summary>
    Public Function todatenull(ByVal cellvalue As Object) As Object
        If cellvalue = "" Then
            todatenull = "01/01/1001"
        Else
            todatenull = cellvalue
        End If
    End Function
    ''' <summary>
    ''' The fallback is the string "0", which CDbl in the sort handler turns into zero.
    ''' </summary>
    Public Function [notnull](ByVal cellvalue As Object) As Object
        If cellvalue = "" Then
            [notnull] = "0"

        Else
            [notnull] = cellvalue
        End If
    End Function

    ''' <summary>
    ''' Keys are matched against the whole KeyData, so a key pressed with Shift, Ctrl or Alt matches
    ''' none of these branches. Each branch passes the KeyEventArgs on as the button handler's event
    ''' argument.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyData = Keys.F4 Then
            ' F4, F7 to F11 and Space do nothing on an empty grid. Only Escape and F5 act
            ' regardless of the row count.
            If DataGridView1.RowCount > 0 Then
                ToolStripButton1_Click(sender, e)
            End If
        End If
        If e.KeyData = Keys.F5 Then
            ToolStripButton2_Click(sender, e)
        End If
        If e.KeyData = Keys.F7 Then
            If DataGridView1.RowCount > 0 Then
                ToolStripButton7_Click(sender, e)
            End If
        End If
        If e.KeyData = Keys.F8 Then
            If DataGridView1.RowCount > 0 Then
                ToolStripButton3_Click(sender, e)
            End If
        End If
        If e.KeyData = Keys.F9 Then
            If DataGridView1.RowCount > 0 Then
                ToolStripButton4_Click(sender, e)
            End If
        End If
        If e.KeyData = Keys.F10 Then
            If DataGridView1.RowCount > 0 Then
                ToolStripButton5_Click(sender, e)
            End If
        End If
        If e.KeyData = Keys.F11 Then
            If DataGridView1.RowCount > 0 Then
                ToolStripButton8_Click(sender, e)
            End If
        End If
        If e.KeyData = Keys.Space Then
            If DataGridView1.RowCount > 0 Then
                ToolStripButton6_Click(sender, e)
            End If
        End If
    End Sub

End Class

' Shows the records of the zl table in a grid and turns key presses in that grid into toolbar
' actions. When the form is first shown, it colours itself from four colour strings on glowna and
' fills the combo box. It then calls wylacz and czysc and clears four labels. Next it counts the
' rows, sizes the grid to that count and copies each record in through glowna's shared command and
' reader. Once the grid is filled it calls the selection handler a single time.
Partial Public Class Form1_stara
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox30A As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30B As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' The loader fills grid cells by index 0 to 5 and never uses these column fields.
    ''' </summary>
    Friend WithEvents Numer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox27A As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21A As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label

    Private Sub Form1_stara_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
    Private Sub Form1_stara_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Each colour string holds three 3-character numbers at offsets 1, 5 and 9, and implicit
        ' conversion turns them into integers; for example "012,200,255" gives red 12, green 200
        ' and blue 255.
        Me.BackColor = Color.FromArgb(Mid(glowna.kolor1, 1, 3), Mid(glowna.kolor1, 5, 3), Mid(glowna.kolor1, 9, 3))
        Panel9.BackColor = Color.FromArgb(Mid(glowna.kolor2, 1, 3), Mid(glowna.kolor2, 5, 3), Mid(glowna.kolor2, 9, 3))

        ToolStrip1.BackColor = Color.FromArgb(Mid(glowna.kolor3, 1, 3), Mid(glowna.kolor3, 5, 3), Mid(glowna.kolor3, 9, 3))
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.FromArgb(Mid(glowna.kolor4, 1, 3), Mid(glowna.kolor4, 5, 3), Mid(glowna.kolor4, 9, 3))
        Button1.Visible = False

        ' Adds eight one-letter entries, and setting the index to 0 selects "P" as the starting
        ' value.
        ComboBox1.Items.Add("P")
        ComboBox1.Items.Add("G")
        ComboBox1.Items.Add("B")
        ComboBox1.Items.Add("C")
        ComboBox1.Items.Add("T")
        ComboBox1.Items.Add("F")
        ComboBox1.Items.Add("K")
        ComboBox1.Items.Add("H")
        ComboBox1.SelectedIndex = 0



        wylacz()
        czysc()
        Label11.Text = ""
        Label12.Text = ""
        Label14.Text = ""
        Label15.Text = ""

        DataGridView1.Rows.Clear()
        glowna.sql = "select count(*) from zl ;"
        glowna.myCommand.CommandText = glowna.sql
        ' When the count is zero, the grid stays empty and no reader is opened.
        Dim ilosc_zlecen As Integer = glowna.myCommand.ExecuteScalar()
        If ilosc_zlecen > 0 Then
            ' Creates every row before reading, so the loop can write into Rows(l) by position
            ' instead of adding rows.
            Me.DataGridView1.RowCount = ilosc_zlecen
            Dim l As Integer
            l = 0
            'pobieranie danych z tabeli 
            glowna.sql = "select * from zl order by cast(nrd as unsigned) ;"

            glowna.myCommand.CommandText = glowna.sql
            glowna.myReader = glowna.myCommand.ExecuteReader()
            Try
                While glowna.myReader.Read
                    DataGridView1.Rows(l).Cells(0).Value = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrd"))
                    DataGridView1.Rows(l).Cells(1).Value = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb"))

                    DataGridView1.Rows(l).Cells(2).Value = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("modb"))
                    DataGridView1.Rows(l).Cells(3).Value = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("fracht"))
                    ' Only valid MySQL dates are formatted as dd.MM.yyyy; for a value such as a
                    ' zero date, the date cell is left empty and the row is still filled.
                    If glowna.myReader.GetMySqlDateTime("data").IsValidDateTime = True Then
                        DataGridView1.Rows(l).Cells(4).Value = Format(glowna.myReader.GetMySqlDateTime("data").GetDateTime(), "dd.MM.yyyy")
                    Else
                    End If
                    DataGridView1.Rows(l).Cells(5).Value = glowna.myReader.GetValue(glowna.myReader.GetOrdinal("X"))

                    l = l + 1
                End While
            Finally
                ' The shared command allows one open reader at a time, so it is closed before any
                ' later query on it, also when a read fails.
                glowna.myReader.Close()
            End Try
        End If


        ' Calls the selection handler directly so it runs once with the grid as it stands after
        ' loading, even when the grid is empty.
        DataGridView1_SelectionChanged(sender, e)


    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        ' KeyData holds the modifier keys as well, so Shift+Escape or Ctrl+F4 match none of these
        ' checks.
        If e.KeyData = Keys.Escape Then Me.Close()

        ' F4, F8, F9, F10 and Space forward only when the grid has rows, while F5 always calls
        ' ToolStripButton2_Click, so that action works on an empty grid too.
        If e.KeyData = Keys.F4 Then If DataGridView1.RowCount > 0 Then ToolStripButton1_Click(sender, e)
        If e.KeyData = Keys.F5 Then ToolStripButton2_Click(sender, e)
        If e.KeyData = Keys.F8 Then If DataGridView1.RowCount > 0 Then ToolStripButton3_Click(sender, e)
        If e.KeyData = Keys.F9 Then If DataGridView1.RowCount > 0 Then ToolStripButton4_Click(sender, e)
        If e.KeyData = Keys.F10 Then If DataGridView1.RowCount > 0 Then ToolStripButton5_Click(sender, e)
        If e.KeyData = Keys.Space Then If DataGridView1.RowCount > 0 Then ToolStripButton6_Click(sender, e)

    End Sub


End Class

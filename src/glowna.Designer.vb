Imports MySql.Data.MySqlClient
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class glowna
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form dispose even if disposing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects like
            ' the component container must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(glowna))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.trans1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.kontrahenciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.trans2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.flotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZmianaOperatoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.danefirmyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopiaBazyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.trans1ToolStripMenuItem, Me.kontrahenciToolStripMenuItem, Me.trans2ToolStripMenuItem, Me.flotaToolStripMenuItem, Me.ZmianaOperatoraToolStripMenuItem, Me.danefirmyToolStripMenuItem, Me.KopiaBazyToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(918, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'trans1ToolStripMenuItem
        '
        Me.trans1ToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.trans1ToolStripMenuItem.Name = "trans1ToolStripMenuItem"
        Me.trans1ToolStripMenuItem.Size = New System.Drawing.Size(130, 20)
        Me.trans1ToolStripMenuItem.Text = "Ewidencja transportu"
        '
        'kontrahenciToolStripMenuItem
        '
        Me.kontrahenciToolStripMenuItem.Name = "kontrahenciToolStripMenuItem"
        Me.kontrahenciToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.kontrahenciToolStripMenuItem.Text = "Kontrahenci"
        '
        'trans2ToolStripMenuItem
        '
        Me.trans2ToolStripMenuItem.Name = "trans2ToolStripMenuItem"
        Me.trans2ToolStripMenuItem.Size = New System.Drawing.Size(136, 20)
        Me.trans2ToolStripMenuItem.Text = "Zlecenia transportowe"
        '
        'flotaToolStripMenuItem
        '
        Me.flotaToolStripMenuItem.Name = "flotaToolStripMenuItem"
        Me.flotaToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.flotaToolStripMenuItem.Text = "Flota"
        '
        'ZmianaOperatoraToolStripMenuItem
        '
        Me.ZmianaOperatoraToolStripMenuItem.Name = "ZmianaOperatoraToolStripMenuItem"
        Me.ZmianaOperatoraToolStripMenuItem.Size = New System.Drawing.Size(113, 20)
        Me.ZmianaOperatoraToolStripMenuItem.Text = "Zmiana operatora"
        '
        'danefirmyToolStripMenuItem
        '
        Me.danefirmyToolStripMenuItem.Name = "danefirmyToolStripMenuItem"
        Me.danefirmyToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.danefirmyToolStripMenuItem.Text = "Dane firmy"
        '
        'KopiaBazyToolStripMenuItem
        '
        Me.KopiaBazyToolStripMenuItem.Name = "KopiaBazyToolStripMenuItem"
        Me.KopiaBazyToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.KopiaBazyToolStripMenuItem.Text = "Kopia bazy"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(853, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(810, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 4
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.ToolStripLabel2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 548)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(918, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripLabel1.Text = "Ewidencja transportu"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(71, 22)
        Me.ToolStripLabel2.Text = "Kontrahenci"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(794, 551)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 24)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Kontakt"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.CONFIG
        Me.PictureBox1.Location = New System.Drawing.Point(892, 554)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 300000
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button2.Location = New System.Drawing.Point(84, 112)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(283, 146)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Ewidencja transportu"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button3.Location = New System.Drawing.Point(502, 112)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(283, 146)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Kontrahenci"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button4.Location = New System.Drawing.Point(84, 329)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(283, 146)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "Zlecenia transportowe"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button5.Location = New System.Drawing.Point(502, 329)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(283, 146)
        Me.Button5.TabIndex = 11
        Me.Button5.Text = "Flota"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'glowna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(918, 573)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(934, 612)
        Me.MinimumSize = New System.Drawing.Size(934, 612)
        Me.Name = "glowna"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Etiuda - moduł transportowy"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents trans1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kontrahenciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trans2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents flotaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents danefirmyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' 300000 ms is five minutes, and the timer runs from the moment the form is created.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ZmianaOperatoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopiaBazyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    Public edycja_fv_tryb As String = ""
    Public sql As String
    Public sql2 As String
    Public login As String
    Public oknozamknij As Boolean = True
    ''' <summary>
    ''' One connection is shared across the program. Connector/NET allows only one open reader per
    ''' connection, so myReader must be closed before myCommand or myCommand2 runs another query on
    ''' it.
    ''' </summary>
    Public conn As MySqlConnection = New MySqlConnection
    Public myCommand As MySqlCommand = New MySqlCommand
    Public myCommand2 As MySqlCommand = New MySqlCommand
    Public myReader As MySqlDataReader
    Public haslo As String ' hasło w programie
    Public user2 As String ' dane z serwera sql
    Public pass2 As String ' dane z serwera sql
    Public serwer As String ' dane z serwera sql
    Public port As String ' dane z serwera sql
    Public baza As String ' dane z serwera sql
    Public openbase As String ' dane z serwera sql
    ''' <summary>
    ''' The ini paths are built from Application.StartupPath, not the current directory, so both
    ''' files are found wherever the program is launched from.
    ''' </summary>
    Public param As Ini = New Ini(Application.StartupPath & "\parametr.ini") ' odczyt danych z ini
    Public config As Ini = New Ini(Application.StartupPath & "\config.ini") ' plik konfiguracyjny
    Public nazwisko As String ' variable łączone z pierwszą częścią sql
    Public userid As String ' variable łączone z pierwszą częścią sql
    Public prawa As String ' do zapamiętania prawa
    Public prawa1 As String ' do zapamiętania prawa
    Public prawa2 As String ' drugie prawa
    ''' <summary>
    ''' In VB, (12) is the upper bound, so the array has 13 slots, indices 0 to 12, and months 1 to
    ''' 12 fit without an offset.
    ''' </summary>
    Public miesiace(12) As String
    Dim tryb As String = "Offline"
    ''' <summary>
    ''' These items are not in MenuStrip1's item list in InitializeComponent, so they appear only
    ''' once they are added to a menu.
    ''' </summary>
    Public menu_funkcje_dodatkowe As New ToolStripMenuItem  ' menu funkcje dodatkowe
    Public separator_funkcje_dodatkowe As New ToolStripSeparator ' separator menu funkcje dodatkowe
    Public KtopracujeToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem
    Public SlupkiToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem
    Public PremiaToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem
    Public RadosnaTworczoscToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem
    Public BubleToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem
    Public UrlopyWPracyToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem
    Public wersja As String
    Public demo As Boolean = False
    Public max_podatek As String ' max podatek do wykorzystania
    Public kolor1 As String
    Public kolor2 As String
    Public kolor3 As String
    Public kolor4 As String
    Public kolor5 As String
    Public kolor6 As String
    Public kolor7 As String
    Public kolor8 As String
    Public wersja_small As String = "small"
    Public wersja_pro As String = "XL"
    Public nr_wersji As String = ""
    Public comport As String = ""
    Public predkosc As String = "9600"
    Public zalogowany As Boolean = False
    Public klucz_szyfrujacy As String = "A02C8X61D1"
    Public koniec_pracy_programu As Boolean = True
    Public firma_nazwa As String ' kto ma komputer wpisany - drugie sprawdzenie

    Public Sub New()
        InitializeComponent()
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.HraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NováHraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PokračovatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.KonecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ObtížnostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZačátečníkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PokročilýToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(36, 90)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(595, 595)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HraToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(666, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'HraToolStripMenuItem
        '
        Me.HraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NováHraToolStripMenuItem, Me.ObtížnostToolStripMenuItem, Me.PauzaToolStripMenuItem, Me.PokračovatToolStripMenuItem, Me.ToolStripMenuItem1, Me.KonecToolStripMenuItem})
        Me.HraToolStripMenuItem.Name = "HraToolStripMenuItem"
        Me.HraToolStripMenuItem.Size = New System.Drawing.Size(36, 20)
        Me.HraToolStripMenuItem.Text = "&Hra"
        '
        'NováHraToolStripMenuItem
        '
        Me.NováHraToolStripMenuItem.Name = "NováHraToolStripMenuItem"
        Me.NováHraToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NováHraToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NováHraToolStripMenuItem.Text = "&Nová hra"
        '
        'PauzaToolStripMenuItem
        '
        Me.PauzaToolStripMenuItem.Name = "PauzaToolStripMenuItem"
        Me.PauzaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PauzaToolStripMenuItem.Text = "&Pauza"
        '
        'PokračovatToolStripMenuItem
        '
        Me.PokračovatToolStripMenuItem.Enabled = False
        Me.PokračovatToolStripMenuItem.Name = "PokračovatToolStripMenuItem"
        Me.PokračovatToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PokračovatToolStripMenuItem.Text = "P&okračovat"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        'KonecToolStripMenuItem
        '
        Me.KonecToolStripMenuItem.Name = "KonecToolStripMenuItem"
        Me.KonecToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.KonecToolStripMenuItem.Text = "&Konec"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "player_nahoru.PNG")
        Me.ImageList1.Images.SetKeyName(1, "player_dolu.PNG")
        Me.ImageList1.Images.SetKeyName(2, "player_vpravo.PNG")
        Me.ImageList1.Images.SetKeyName(3, "player_vlevo.PNG")
        Me.ImageList1.Images.SetKeyName(4, "PC_nahoru.PNG")
        Me.ImageList1.Images.SetKeyName(5, "PC_dolu.PNG")
        Me.ImageList1.Images.SetKeyName(6, "PC_vpravo.PNG")
        Me.ImageList1.Images.SetKeyName(7, "PC_vlevo.PNG")
        Me.ImageList1.Images.SetKeyName(8, "zed.PNG")
        Me.ImageList1.Images.SetKeyName(9, "bod.PNG")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(36, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Level: 1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(142, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Skóre: 0"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'Timer2
        '
        Me.Timer2.Interval = 600
        '
        'ObtížnostToolStripMenuItem
        '
        Me.ObtížnostToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZačátečníkToolStripMenuItem, Me.PokročilýToolStripMenuItem, Me.ExpertToolStripMenuItem})
        Me.ObtížnostToolStripMenuItem.Name = "ObtížnostToolStripMenuItem"
        Me.ObtížnostToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ObtížnostToolStripMenuItem.Text = "&Obtížnost"
        '
        'ZačátečníkToolStripMenuItem
        '
        Me.ZačátečníkToolStripMenuItem.Name = "ZačátečníkToolStripMenuItem"
        Me.ZačátečníkToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ZačátečníkToolStripMenuItem.Text = "Začátečník"
        '
        'PokročilýToolStripMenuItem
        '
        Me.PokročilýToolStripMenuItem.Name = "PokročilýToolStripMenuItem"
        Me.PokročilýToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PokročilýToolStripMenuItem.Text = "Pokročilý"
        '
        'ExpertToolStripMenuItem
        '
        Me.ExpertToolStripMenuItem.Name = "ExpertToolStripMenuItem"
        Me.ExpertToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExpertToolStripMenuItem.Text = "Expert"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(248, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Obtížnost: začátečník"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 697)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Pacman"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NováHraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PokračovatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KonecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ObtížnostToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZačátečníkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PokročilýToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class

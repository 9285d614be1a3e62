<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptDlg
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptDlg))
        Me.KryptonListBox1 = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonHeaderGroup1 = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bw = New System.ComponentModel.BackgroundWorker()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.KryptonHeaderGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonHeaderGroup1.Panel.SuspendLayout()
        Me.KryptonHeaderGroup1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonListBox1
        '
        Me.KryptonListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.KryptonListBox1.Location = New System.Drawing.Point(3, 5)
        Me.KryptonListBox1.Name = "KryptonListBox1"
        Me.KryptonListBox1.Size = New System.Drawing.Size(420, 301)
        Me.KryptonListBox1.TabIndex = 0
        Me.KryptonListBox1.UseWaitCursor = True
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.KryptonButton1)
        Me.KryptonPanel1.Controls.Add(Me.KryptonHeaderGroup1)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = CType(35, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel1.Size = New System.Drawing.Size(454, 476)
        Me.KryptonPanel1.TabIndex = 1
        Me.KryptonPanel1.UseWaitCursor = True
        '
        'KryptonButton1
        '
        Me.KryptonButton1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.KryptonButton1.Location = New System.Drawing.Point(158, 434)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(138, 32)
        Me.KryptonButton1.TabIndex = 1
        Me.KryptonButton1.UseWaitCursor = True
        Me.KryptonButton1.Values.Image = My.Resources.Resources._Error
        Me.KryptonButton1.Values.Text = "Cancel"
        '
        'KryptonHeaderGroup1
        '
        Me.KryptonHeaderGroup1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.KryptonHeaderGroup1.HeaderVisibleSecondary = False
        Me.KryptonHeaderGroup1.Location = New System.Drawing.Point(12, 12)
        Me.KryptonHeaderGroup1.Name = "KryptonHeaderGroup1"
        '
        'KryptonHeaderGroup1.Panel
        '
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.TableLayoutPanel1)
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.KryptonListBox1)
        Me.KryptonHeaderGroup1.Panel.UseWaitCursor = True
        Me.KryptonHeaderGroup1.Size = New System.Drawing.Size(430, 408)
        Me.KryptonHeaderGroup1.TabIndex = 5
        Me.KryptonHeaderGroup1.UseWaitCursor = True
        Me.KryptonHeaderGroup1.ValuesPrimary.Heading = "Optimization Report:"
        Me.KryptonHeaderGroup1.ValuesPrimary.Image = My.Resources.Resources.Cache_1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonLabel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonLabel2, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 312)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 58)
        Me.TableLayoutPanel1.TabIndex = 3
        Me.TableLayoutPanel1.UseWaitCursor = True
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar2.Location = New System.Drawing.Point(132, 5)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(293, 19)
        Me.ProgressBar2.Step = 1
        Me.ProgressBar2.TabIndex = 5
        Me.ProgressBar2.UseWaitCursor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(132, 34)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(293, 19)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 2
        Me.ProgressBar1.UseWaitCursor = True
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.KryptonLabel1.Location = New System.Drawing.Point(3, 33)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(110, 20)
        Me.KryptonLabel1.TabIndex = 3
        Me.KryptonLabel1.UseWaitCursor = True
        Me.KryptonLabel1.Values.Image = My.Resources.Resources.Spell_Checking
        Me.KryptonLabel1.Values.Text = "Total Progress:"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.KryptonLabel2.Location = New System.Drawing.Point(3, 4)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(123, 20)
        Me.KryptonLabel2.TabIndex = 4
        Me.KryptonLabel2.UseWaitCursor = True
        Me.KryptonLabel2.Values.Image = My.Resources.Resources.Control_Panel_2
        Me.KryptonLabel2.Values.Text = "Current Progress:"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Counters.png")
        Me.ImageList1.Images.SetKeyName(1, "Hardware.png")
        Me.ImageList1.Images.SetKeyName(2, "Disk Defragmenter.png")
        Me.ImageList1.Images.SetKeyName(3, "Driver Update.PNG")
        Me.ImageList1.Images.SetKeyName(4, "GoLtrHS.png")
        Me.ImageList1.Images.SetKeyName(5, "Remove Item.png")
        Me.ImageList1.Images.SetKeyName(6, "Update.png")
        Me.ImageList1.Images.SetKeyName(7, "Star.png")
        '
        'bw
        '
        Me.bw.WorkerSupportsCancellation = True
        '
        'OptDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 476)
        Me.Controls.Add(Me.KryptonPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptDlg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please wait, optimizing..."
        Me.UseWaitCursor = True
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonHeaderGroup1.Panel.ResumeLayout(False)
        CType(Me.KryptonHeaderGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonListBox1 As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonHeaderGroup1 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents bw As System.ComponentModel.BackgroundWorker
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class spicky
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.runbutt = New System.Windows.Forms.Button()
        Me.plus = New System.Windows.Forms.Button()
        Me.minus = New System.Windows.Forms.Button()
        Me.pocetnaprav = New System.Windows.Forms.TextBox()
        Me.protocol = New System.Windows.Forms.RichTextBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dt = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pocn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.popis = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.sum = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button6 = New tools.Button()
        Me.vaha = New System.Windows.Forms.Label()
        Me.Button1 = New tools.Button()
        Me.autoPrint = New System.Windows.Forms.CheckBox()
        Me.PrintUcet = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialogU = New System.Windows.Forms.PrintDialog()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.runbutt)
        Me.GroupBox1.Controls.Add(Me.plus)
        Me.GroupBox1.Controls.Add(Me.minus)
        Me.GroupBox1.Controls.Add(Me.pocetnaprav)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(276, 146)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Počet náprav"
        '
        'runbutt
        '
        Me.runbutt.BackColor = System.Drawing.Color.PaleGreen
        Me.runbutt.Location = New System.Drawing.Point(8, 78)
        Me.runbutt.Name = "runbutt"
        Me.runbutt.Size = New System.Drawing.Size(262, 62)
        Me.runbutt.TabIndex = 3
        Me.runbutt.Text = "Spustit vážení"
        Me.runbutt.UseVisualStyleBackColor = False
        '
        'plus
        '
        Me.plus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.plus.Location = New System.Drawing.Point(195, 25)
        Me.plus.Name = "plus"
        Me.plus.Size = New System.Drawing.Size(75, 38)
        Me.plus.TabIndex = 2
        Me.plus.Text = "+"
        Me.plus.UseVisualStyleBackColor = True
        '
        'minus
        '
        Me.minus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.minus.Location = New System.Drawing.Point(8, 25)
        Me.minus.Name = "minus"
        Me.minus.Size = New System.Drawing.Size(75, 38)
        Me.minus.TabIndex = 1
        Me.minus.Text = "-"
        Me.minus.UseVisualStyleBackColor = True
        '
        'pocetnaprav
        '
        Me.pocetnaprav.BackColor = System.Drawing.Color.White
        Me.pocetnaprav.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.pocetnaprav.Location = New System.Drawing.Point(89, 25)
        Me.pocetnaprav.Name = "pocetnaprav"
        Me.pocetnaprav.ReadOnly = True
        Me.pocetnaprav.Size = New System.Drawing.Size(100, 38)
        Me.pocetnaprav.TabIndex = 0
        Me.pocetnaprav.Text = "2"
        Me.pocetnaprav.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'protocol
        '
        Me.protocol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.protocol.Font = New System.Drawing.Font("Lucida Console", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.protocol.Location = New System.Drawing.Point(19, 171)
        Me.protocol.Name = "protocol"
        Me.protocol.Size = New System.Drawing.Size(262, 275)
        Me.protocol.TabIndex = 1
        Me.protocol.Text = ""
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.dt, Me.pocn, Me.popis, Me.sum})
        Me.ListView1.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(298, 171)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(466, 275)
        Me.ListView1.TabIndex = 46
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        Me.ID.Text = "ID"
        Me.ID.Width = 0
        '
        'dt
        '
        Me.dt.Text = "Datum a čas"
        Me.dt.Width = 140
        '
        'pocn
        '
        Me.pocn.Text = "Náprav"
        '
        'popis
        '
        Me.popis.Text = "Hodnoty"
        Me.popis.Width = 160
        '
        'sum
        '
        Me.sum.Text = "Celkem"
        Me.sum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.sum.Width = 75
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(652, 452)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(112, 40)
        Me.Button6.TabIndex = 55
        Me.Button6.Text = "Přehled"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'vaha
        '
        Me.vaha.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.vaha.Location = New System.Drawing.Point(298, 52)
        Me.vaha.Name = "vaha"
        Me.vaha.Size = New System.Drawing.Size(466, 85)
        Me.vaha.TabIndex = 56
        Me.vaha.Text = "0"
        Me.vaha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(169, 452)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 40)
        Me.Button1.TabIndex = 57
        Me.Button1.Text = "Tisk"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'autoPrint
        '
        Me.autoPrint.AutoSize = True
        Me.autoPrint.Location = New System.Drawing.Point(19, 465)
        Me.autoPrint.Name = "autoPrint"
        Me.autoPrint.Size = New System.Drawing.Size(127, 17)
        Me.autoPrint.TabIndex = 58
        Me.autoPrint.Text = "Tisknout automaticky"
        Me.autoPrint.UseVisualStyleBackColor = True
        '
        'PrintUcet
        '
        Me.PrintUcet.DocumentName = "dokument"
        '
        'PrintDialogU
        '
        Me.PrintDialogU.Document = Me.PrintUcet
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(298, 128)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 59
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'spicky
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.MintCream
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.autoPrint)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.vaha)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.protocol)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "spicky"
        Me.Size = New System.Drawing.Size(767, 500)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents runbutt As System.Windows.Forms.Button
    Friend WithEvents plus As System.Windows.Forms.Button
    Friend WithEvents minus As System.Windows.Forms.Button
    Friend WithEvents pocetnaprav As System.Windows.Forms.TextBox
    Friend WithEvents protocol As System.Windows.Forms.RichTextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents dt As System.Windows.Forms.ColumnHeader
    Friend WithEvents popis As System.Windows.Forms.ColumnHeader
    Friend WithEvents sum As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button6 As tools.Button
    Friend WithEvents vaha As System.Windows.Forms.Label
    Friend WithEvents Button1 As tools.Button
    Friend WithEvents autoPrint As System.Windows.Forms.CheckBox
    Friend WithEvents PrintUcet As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialogU As System.Windows.Forms.PrintDialog
    Friend WithEvents pocn As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class

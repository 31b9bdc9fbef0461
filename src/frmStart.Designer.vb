<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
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
        Me.cmdAuswahlKernDat = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdAuswahlBetrDat = New System.Windows.Forms.Button
        Me.lblQBetrDat = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblQKernDat = New System.Windows.Forms.Label
        Me.cmdExit = New System.Windows.Forms.Button
        Me.lvwQuellen = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.cmdHinzufügen = New System.Windows.Forms.Button
        Me.cmdZusammenfassen = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.cmdEntfernen = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAuswahlKernDat
        '
        Me.cmdAuswahlKernDat.AutoSize = True
        Me.cmdAuswahlKernDat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdAuswahlKernDat.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdAuswahlKernDat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAuswahlKernDat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAuswahlKernDat.ForeColor = System.Drawing.Color.White
        Me.cmdAuswahlKernDat.Location = New System.Drawing.Point(712, 46)
        Me.cmdAuswahlKernDat.Name = "cmdAuswahlKernDat"
        Me.cmdAuswahlKernDat.Size = New System.Drawing.Size(80, 27)
        Me.cmdAuswahlKernDat.TabIndex = 0
        Me.cmdAuswahlKernDat.Text = "auswählen"
        Me.cmdAuswahlKernDat.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(21, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(381, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "proBADO2 - Datenbanken zusammenführen"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmdAuswahlBetrDat)
        Me.Panel1.Controls.Add(Me.lblQBetrDat)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblQKernDat)
        Me.Panel1.Controls.Add(Me.cmdAuswahlKernDat)
        Me.Panel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(25, 81)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(807, 130)
        Me.Panel1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(11, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 22)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Quelle"
        '
        'cmdAuswahlBetrDat
        '
        Me.cmdAuswahlBetrDat.AutoSize = True
        Me.cmdAuswahlBetrDat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdAuswahlBetrDat.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdAuswahlBetrDat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAuswahlBetrDat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAuswahlBetrDat.ForeColor = System.Drawing.Color.White
        Me.cmdAuswahlBetrDat.Location = New System.Drawing.Point(712, 81)
        Me.cmdAuswahlBetrDat.Name = "cmdAuswahlBetrDat"
        Me.cmdAuswahlBetrDat.Size = New System.Drawing.Size(80, 27)
        Me.cmdAuswahlBetrDat.TabIndex = 9
        Me.cmdAuswahlBetrDat.Text = "auswählen"
        Me.cmdAuswahlBetrDat.UseVisualStyleBackColor = False
        '
        'lblQBetrDat
        '
        Me.lblQBetrDat.BackColor = System.Drawing.Color.White
        Me.lblQBetrDat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQBetrDat.ForeColor = System.Drawing.Color.Black
        Me.lblQBetrDat.Location = New System.Drawing.Point(128, 83)
        Me.lblQBetrDat.Name = "lblQBetrDat"
        Me.lblQBetrDat.Size = New System.Drawing.Size(578, 22)
        Me.lblQBetrDat.TabIndex = 8
        Me.lblQBetrDat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(58, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "betrDat.txt"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(58, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "kernDat.txt"
        '
        'lblQKernDat
        '
        Me.lblQKernDat.BackColor = System.Drawing.Color.White
        Me.lblQKernDat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQKernDat.ForeColor = System.Drawing.Color.Black
        Me.lblQKernDat.Location = New System.Drawing.Point(128, 48)
        Me.lblQKernDat.Name = "lblQKernDat"
        Me.lblQKernDat.Size = New System.Drawing.Size(578, 22)
        Me.lblQKernDat.TabIndex = 7
        Me.lblQKernDat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Location = New System.Drawing.Point(664, 545)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(168, 61)
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "Programm beenden"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'lvwQuellen
        '
        Me.lvwQuellen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvwQuellen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwQuellen.FullRowSelect = True
        Me.lvwQuellen.GridLines = True
        Me.lvwQuellen.Location = New System.Drawing.Point(25, 298)
        Me.lvwQuellen.Name = "lvwQuellen"
        Me.lvwQuellen.Size = New System.Drawing.Size(807, 217)
        Me.lvwQuellen.TabIndex = 3
        Me.lvwQuellen.UseCompatibleStateImageBehavior = False
        Me.lvwQuellen.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Datei"
        Me.ColumnHeader1.Width = 765
        '
        'cmdHinzufügen
        '
        Me.cmdHinzufügen.AutoSize = True
        Me.cmdHinzufügen.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdHinzufügen.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdHinzufügen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHinzufügen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHinzufügen.ForeColor = System.Drawing.Color.White
        Me.cmdHinzufügen.Location = New System.Drawing.Point(387, 240)
        Me.cmdHinzufügen.Name = "cmdHinzufügen"
        Me.cmdHinzufügen.Size = New System.Drawing.Size(81, 27)
        Me.cmdHinzufügen.TabIndex = 10
        Me.cmdHinzufügen.Text = "Hinzufügen"
        Me.cmdHinzufügen.UseVisualStyleBackColor = False
        '
        'cmdZusammenfassen
        '
        Me.cmdZusammenfassen.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdZusammenfassen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdZusammenfassen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdZusammenfassen.ForeColor = System.Drawing.Color.White
        Me.cmdZusammenfassen.Location = New System.Drawing.Point(345, 545)
        Me.cmdZusammenfassen.Name = "cmdZusammenfassen"
        Me.cmdZusammenfassen.Size = New System.Drawing.Size(168, 61)
        Me.cmdZusammenfassen.TabIndex = 11
        Me.cmdZusammenfassen.Text = "ausgewählte Dateien zu einer DB zusammenführen"
        Me.cmdZusammenfassen.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cmdEntfernen
        '
        Me.cmdEntfernen.AutoSize = True
        Me.cmdEntfernen.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdEntfernen.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.cmdEntfernen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEntfernen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEntfernen.ForeColor = System.Drawing.Color.White
        Me.cmdEntfernen.Location = New System.Drawing.Point(25, 521)
        Me.cmdEntfernen.Name = "cmdEntfernen"
        Me.cmdEntfernen.Size = New System.Drawing.Size(181, 27)
        Me.cmdEntfernen.TabIndex = 12
        Me.cmdEntfernen.Text = "ausgewähltes Paar entfernen"
        Me.cmdEntfernen.UseVisualStyleBackColor = False
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(859, 639)
        Me.Controls.Add(Me.cmdEntfernen)
        Me.Controls.Add(Me.cmdZusammenfassen)
        Me.Controls.Add(Me.cmdHinzufügen)
        Me.Controls.Add(Me.lvwQuellen)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmStart"
        Me.Text = "frmStart"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdAuswahlKernDat As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lvwQuellen As System.Windows.Forms.ListView
    Friend WithEvents lblQKernDat As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdAuswahlBetrDat As System.Windows.Forms.Button
    Friend WithEvents lblQBetrDat As System.Windows.Forms.Label
    Friend WithEvents cmdHinzufügen As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdZusammenfassen As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdEntfernen As System.Windows.Forms.Button
End Class

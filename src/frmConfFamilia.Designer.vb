<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfFamilia
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lbliva = New System.Windows.Forms.Label
        Me.txtiva = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.lblbgral = New System.Windows.Forms.Label
        Me.txtbgral = New System.Windows.Forms.TextBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRestaurar = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.btnGrabar = New System.Windows.Forms.Button
        Me.ptbImgNo = New System.Windows.Forms.PictureBox
        Me.ptbImgSi = New System.Windows.Forms.PictureBox
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptbImgNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptbImgSi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbliva
        '
        Me.lbliva.AutoSize = True
        Me.lbliva.Enabled = False
        Me.lbliva.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliva.Location = New System.Drawing.Point(88, 503)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(61, 15)
        Me.lbliva.TabIndex = 92
        Me.lbliva.Text = "Iva gral.:"
        '
        'txtiva
        '
        Me.txtiva.Enabled = False
        Me.txtiva.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva.Location = New System.Drawing.Point(218, 503)
        Me.txtiva.Name = "txtiva"
        Me.txtiva.Size = New System.Drawing.Size(76, 21)
        Me.txtiva.TabIndex = 91
        Me.txtiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(71, 521)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(135, 17)
        Me.CheckBox1.TabIndex = 90
        Me.CheckBox1.Text = "Habilitar Carga General"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'lblbgral
        '
        Me.lblbgral.AutoSize = True
        Me.lblbgral.Enabled = False
        Me.lblbgral.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbgral.Location = New System.Drawing.Point(88, 483)
        Me.lblbgral.Name = "lblbgral"
        Me.lblbgral.Size = New System.Drawing.Size(94, 15)
        Me.lblbgral.TabIndex = 89
        Me.lblbgral.Text = "Beneficio gral.:"
        '
        'txtbgral
        '
        Me.txtbgral.Enabled = False
        Me.txtbgral.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbgral.Location = New System.Drawing.Point(218, 483)
        Me.txtbgral.Name = "txtbgral"
        Me.txtbgral.Size = New System.Drawing.Size(76, 21)
        Me.txtbgral.TabIndex = 88
        Me.txtbgral.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(433, 477)
        Me.DataGridView1.TabIndex = 87
        '
        'btnRestaurar
        '
        Me.btnRestaurar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRestaurar.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestaurar.ForeColor = System.Drawing.Color.Purple
        Me.btnRestaurar.Location = New System.Drawing.Point(12, 483)
        Me.btnRestaurar.Name = "btnRestaurar"
        Me.btnRestaurar.Size = New System.Drawing.Size(43, 42)
        Me.btnRestaurar.TabIndex = 93
        Me.btnRestaurar.Tag = ""
        Me.ToolTip1.SetToolTip(Me.btnRestaurar, "Restaurar Valores")
        Me.btnRestaurar.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.btnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalir.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ForeColor = System.Drawing.Color.Purple
        Me.btnSalir.Location = New System.Drawing.Point(400, 483)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(43, 42)
        Me.btnSalir.TabIndex = 84
        Me.btnSalir.Tag = "Salir"
        Me.ToolTip1.SetToolTip(Me.btnSalir, "Salir")
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnGrabar
        '
        Me.btnGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGrabar.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrabar.ForeColor = System.Drawing.Color.Purple
        Me.btnGrabar.Location = New System.Drawing.Point(351, 483)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(43, 42)
        Me.btnGrabar.TabIndex = 83
        Me.btnGrabar.Tag = "Grabar"
        Me.ToolTip1.SetToolTip(Me.btnGrabar, "Grabar")
        Me.btnGrabar.UseVisualStyleBackColor = True
        '
        'ptbImgNo
        '
        Me.ptbImgNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ptbImgNo.Location = New System.Drawing.Point(300, 483)
        Me.ptbImgNo.Name = "ptbImgNo"
        Me.ptbImgNo.Size = New System.Drawing.Size(45, 40)
        Me.ptbImgNo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ptbImgNo.TabIndex = 86
        Me.ptbImgNo.TabStop = False
        Me.ptbImgNo.Visible = False
        '
        'ptbImgSi
        '
        Me.ptbImgSi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ptbImgSi.Location = New System.Drawing.Point(300, 483)
        Me.ptbImgSi.Name = "ptbImgSi"
        Me.ptbImgSi.Size = New System.Drawing.Size(45, 40)
        Me.ptbImgSi.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ptbImgSi.TabIndex = 85
        Me.ptbImgSi.TabStop = False
        Me.ptbImgSi.Visible = False
        '
        'frmConfFamilia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 541)
        Me.Controls.Add(Me.lbliva)
        Me.Controls.Add(Me.txtiva)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.lblbgral)
        Me.Controls.Add(Me.txtbgral)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnRestaurar)
        Me.Controls.Add(Me.ptbImgNo)
        Me.Controls.Add(Me.ptbImgSi)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.btnGrabar)
        Me.MaximumSize = New System.Drawing.Size(472, 580)
        Me.MinimumSize = New System.Drawing.Size(472, 580)
        Me.Name = "frmConfFamilia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración por Familia"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptbImgNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptbImgSi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbliva As System.Windows.Forms.Label
    Friend WithEvents txtiva As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblbgral As System.Windows.Forms.Label
    Friend WithEvents txtbgral As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnRestaurar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents ptbImgNo As System.Windows.Forms.PictureBox
    Friend WithEvents ptbImgSi As System.Windows.Forms.PictureBox
End Class

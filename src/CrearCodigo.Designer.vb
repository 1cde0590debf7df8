<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CrearCodigo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelEtiquetas = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupFormato = New System.Windows.Forms.GroupBox()
        Me.MBinario = New System.Windows.Forms.RadioButton()
        Me.MDecimal = New System.Windows.Forms.RadioButton()
        Me.MHexadecimal = New System.Windows.Forms.RadioButton()
        Me.Controlador6963 = New System.Windows.Forms.CheckBox()
        Me.LCD8x8 = New System.Windows.Forms.CheckBox()
        Me.PinesArriba = New System.Windows.Forms.CheckBox()
        Me.BCrear = New System.Windows.Forms.Button()
        Me.GroupFormato.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelEtiquetas
        '
        Me.LabelEtiquetas.AutoSize = True
        Me.LabelEtiquetas.Location = New System.Drawing.Point(12, 15)
        Me.LabelEtiquetas.Name = "LabelEtiquetas"
        Me.LabelEtiquetas.Size = New System.Drawing.Size(131, 13)
        Me.LabelEtiquetas.TabIndex = 0
        Me.LabelEtiquetas.Text = "Comienzo de las etiquetas"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(170, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 1
        '
        'GroupFormato
        '
        Me.GroupFormato.Controls.Add(Me.MBinario)
        Me.GroupFormato.Controls.Add(Me.MDecimal)
        Me.GroupFormato.Controls.Add(Me.MHexadecimal)
        Me.GroupFormato.Location = New System.Drawing.Point(12, 42)
        Me.GroupFormato.Name = "GroupFormato"
        Me.GroupFormato.Size = New System.Drawing.Size(258, 48)
        Me.GroupFormato.TabIndex = 2
        Me.GroupFormato.TabStop = False
        Me.GroupFormato.Text = "Formato de los numeros"
        '
        'MBinario
        '
        Me.MBinario.AutoSize = True
        Me.MBinario.Location = New System.Drawing.Point(10, 20)
        Me.MBinario.Name = "MBinario"
        Me.MBinario.Size = New System.Drawing.Size(60, 17)
        Me.MBinario.TabIndex = 0
        Me.MBinario.Text = "Binario"
        '
        'MDecimal
        '
        Me.MDecimal.AutoSize = True
        Me.MDecimal.Location = New System.Drawing.Point(85, 20)
        Me.MDecimal.Name = "MDecimal"
        Me.MDecimal.Size = New System.Drawing.Size(63, 17)
        Me.MDecimal.TabIndex = 1
        Me.MDecimal.Text = "Decimal"
        '
        'MHexadecimal
        '
        Me.MHexadecimal.AutoSize = True
        Me.MHexadecimal.Checked = True
        Me.MHexadecimal.Location = New System.Drawing.Point(160, 20)
        Me.MHexadecimal.Name = "MHexadecimal"
        Me.MHexadecimal.Size = New System.Drawing.Size(86, 17)
        Me.MHexadecimal.TabIndex = 2
        Me.MHexadecimal.TabStop = True
        Me.MHexadecimal.Text = "Hexadecimal"
        '
        'Controlador6963
        '
        Me.Controlador6963.AutoSize = True
        Me.Controlador6963.Location = New System.Drawing.Point(12, 100)
        Me.Controlador6963.Name = "Controlador6963"
        Me.Controlador6963.Size = New System.Drawing.Size(160, 17)
        Me.Controlador6963.TabIndex = 3
        Me.Controlador6963.Text = "Controlador T6963"
        '
        'LCD8x8
        '
        Me.LCD8x8.AutoSize = True
        Me.LCD8x8.Location = New System.Drawing.Point(12, 123)
        Me.LCD8x8.Name = "LCD8x8"
        Me.LCD8x8.Size = New System.Drawing.Size(220, 17)
        Me.LCD8x8.TabIndex = 4
        Me.LCD8x8.Text = "Bytes de 8 pixeles (T6963 en modo 8x8)"
        '
        'PinesArriba
        '
        Me.PinesArriba.AutoSize = True
        Me.PinesArriba.Location = New System.Drawing.Point(12, 146)
        Me.PinesArriba.Name = "PinesArriba"
        Me.PinesArriba.Size = New System.Drawing.Size(160, 17)
        Me.PinesArriba.TabIndex = 5
        Me.PinesArriba.Text = "LCD con los pines arriba"
        '
        'BCrear
        '
        Me.BCrear.Location = New System.Drawing.Point(85, 176)
        Me.BCrear.Name = "BCrear"
        Me.BCrear.Size = New System.Drawing.Size(116, 30)
        Me.BCrear.TabIndex = 6
        Me.BCrear.Text = "Crear"
        Me.BCrear.UseVisualStyleBackColor = True
        '
        'CrearCodigo
        '
        Me.AcceptButton = Me.BCrear
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(284, 218)
        Me.Controls.Add(Me.BCrear)
        Me.Controls.Add(Me.PinesArriba)
        Me.Controls.Add(Me.LCD8x8)
        Me.Controls.Add(Me.Controlador6963)
        Me.Controls.Add(Me.GroupFormato)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.LabelEtiquetas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "CrearCodigo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generar Codigo"
        Me.TopMost = True
        Me.GroupFormato.ResumeLayout(False)
        Me.GroupFormato.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelEtiquetas As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupFormato As System.Windows.Forms.GroupBox
    Friend WithEvents MBinario As System.Windows.Forms.RadioButton
    Friend WithEvents MDecimal As System.Windows.Forms.RadioButton
    Friend WithEvents MHexadecimal As System.Windows.Forms.RadioButton
    Friend WithEvents Controlador6963 As System.Windows.Forms.CheckBox
    Friend WithEvents LCD8x8 As System.Windows.Forms.CheckBox
    Friend WithEvents PinesArriba As System.Windows.Forms.CheckBox
    Friend WithEvents BCrear As System.Windows.Forms.Button
End Class

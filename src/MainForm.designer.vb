<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UserPassContainer = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CarrierList = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Num2 = New System.Windows.Forms.TextBox()
        Me.Num1 = New System.Windows.Forms.TextBox()
        Me.QtyList = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SolicitarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerReporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerIdentificadorDeEquipoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportarNumerosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CambiarCompañíaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.UserPassContainer.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.UserPassContainer)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 30)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(331, 173)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'UserPassContainer
        '
        Me.UserPassContainer.Controls.Add(Me.CheckBox1)
        Me.UserPassContainer.Controls.Add(Me.Label1)
        Me.UserPassContainer.Controls.Add(Me.TextBox2)
        Me.UserPassContainer.Controls.Add(Me.Label2)
        Me.UserPassContainer.Controls.Add(Me.TextBox1)
        Me.UserPassContainer.Location = New System.Drawing.Point(8, 9)
        Me.UserPassContainer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.UserPassContainer.Name = "UserPassContainer"
        Me.UserPassContainer.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.UserPassContainer.Size = New System.Drawing.Size(316, 114)
        Me.UserPassContainer.TabIndex = 11
        Me.UserPassContainer.TabStop = False
        Me.UserPassContainer.Text = "Introduzca su clave y usuario"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(124, 87)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(158, 21)
        Me.CheckBox1.TabIndex = 13
        Me.CheckBox1.Text = "Recordar contraseña"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 24)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Usuario"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(124, 52)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox2.Size = New System.Drawing.Size(183, 30)
        Me.TextBox2.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Contraseña"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(124, 17)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(183, 30)
        Me.TextBox1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(62, 127)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(207, 42)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Ingresar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CarrierList)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Num2)
        Me.GroupBox2.Controls.Add(Me.Num1)
        Me.GroupBox2.Controls.Add(Me.QtyList)
        Me.GroupBox2.Font = New System.Drawing.Font("Lucida Sans", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 207)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(319, 364)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Datos de solicitud"
        '
        'CarrierList
        '
        Me.CarrierList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CarrierList.Font = New System.Drawing.Font("Lucida Sans", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CarrierList.FormattingEnabled = True
        Me.CarrierList.Location = New System.Drawing.Point(19, 23)
        Me.CarrierList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CarrierList.Name = "CarrierList"
        Me.CarrierList.Size = New System.Drawing.Size(279, 44)
        Me.CarrierList.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Compañía origen"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(239, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Confirmar número"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(37, 310)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(243, 48)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Solicitar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Num2
        '
        Me.Num2.Font = New System.Drawing.Font("Lucida Sans", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Num2.Location = New System.Drawing.Point(19, 194)
        Me.Num2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Num2.MaxLength = 10
        Me.Num2.Name = "Num2"
        Me.Num2.Size = New System.Drawing.Size(279, 53)
        Me.Num2.TabIndex = 6
        Me.Num2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Num1
        '
        Me.Num1.Font = New System.Drawing.Font("Lucida Sans", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Num1.Location = New System.Drawing.Point(19, 110)
        Me.Num1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Num1.MaxLength = 10
        Me.Num1.Name = "Num1"
        Me.Num1.Size = New System.Drawing.Size(279, 53)
        Me.Num1.TabIndex = 5
        Me.Num1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'QtyList
        '
        Me.QtyList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QtyList.Font = New System.Drawing.Font("Lucida Sans", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyList.FormattingEnabled = True
        Me.QtyList.Location = New System.Drawing.Point(19, 262)
        Me.QtyList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.QtyList.Name = "QtyList"
        Me.QtyList.Size = New System.Drawing.Size(279, 44)
        Me.QtyList.TabIndex = 7
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SolicitarToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(331, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SolicitarToolStripMenuItem
        '
        Me.SolicitarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerReporteToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem, Me.VerIdentificadorDeEquipoToolStripMenuItem, Me.ReportarNumerosToolStripMenuItem, Me.ToolStripSeparator1, Me.CambiarCompañíaToolStripMenuItem, Me.OtrasToolStripMenuItem, Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        Me.SolicitarToolStripMenuItem.Name = "SolicitarToolStripMenuItem"
        Me.SolicitarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.SolicitarToolStripMenuItem.Size = New System.Drawing.Size(84, 22)
        Me.SolicitarToolStripMenuItem.Text = "Solicitar"
        '
        'VerReporteToolStripMenuItem
        '
        Me.VerReporteToolStripMenuItem.Name = "VerReporteToolStripMenuItem"
        Me.VerReporteToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.VerReporteToolStripMenuItem.Text = "Consultar saldo de batería"
        Me.VerReporteToolStripMenuItem.ToolTipText = "Permite consultar el saldo actual de la batería localizada en esta oficina."
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        Me.ImprimirToolStripMenuItem.ToolTipText = "Imprimir la consulta realizada."
        '
        'NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem
        '
        Me.NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.Name = "NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem"
        Me.NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.Text = "Solicitar confirmación de identificador"
        Me.NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.ToolTipText = "Solicitar al usuario que confirme el identificador entre solicitudes."
        '
        'VerIdentificadorDeEquipoToolStripMenuItem
        '
        Me.VerIdentificadorDeEquipoToolStripMenuItem.Name = "VerIdentificadorDeEquipoToolStripMenuItem"
        Me.VerIdentificadorDeEquipoToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.VerIdentificadorDeEquipoToolStripMenuItem.Text = "Mostrar identificadores de recargas"
        Me.VerIdentificadorDeEquipoToolStripMenuItem.ToolTipText = "Muestra los identificadores de las recargas de esta sesión en la ventana."
        '
        'ReportarNumerosToolStripMenuItem
        '
        Me.ReportarNumerosToolStripMenuItem.Name = "ReportarNumerosToolStripMenuItem"
        Me.ReportarNumerosToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.ReportarNumerosToolStripMenuItem.Text = "Categorizar recargas de esta sesión"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(313, 6)
        '
        'CambiarCompañíaToolStripMenuItem
        '
        Me.CambiarCompañíaToolStripMenuItem.Checked = True
        Me.CambiarCompañíaToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CambiarCompañíaToolStripMenuItem.Name = "CambiarCompañíaToolStripMenuItem"
        Me.CambiarCompañíaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.CambiarCompañíaToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.CambiarCompañíaToolStripMenuItem.Text = "Cambiar simcard"
        Me.CambiarCompañíaToolStripMenuItem.ToolTipText = "Cambiar a la compañía"
        '
        'OtrasToolStripMenuItem
        '
        Me.OtrasToolStripMenuItem.Name = "OtrasToolStripMenuItem"
        Me.OtrasToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OtrasToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.OtrasToolStripMenuItem.Text = "Ir a la opción"
        Me.OtrasToolStripMenuItem.ToolTipText = "Cambiar a otras compañías."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(313, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        Me.SalirToolStripMenuItem.ToolTipText = "Cerrar la aplicación."
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AcercaDeToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(60, 22)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.AcercaDeToolStripMenuItem.Text = "Acerca de"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(215, 127)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 40)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Salir"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'MainForm
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 580)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recargas Tienda Ejemplo "
        Me.GroupBox1.ResumeLayout(False)
        Me.UserPassContainer.ResumeLayout(False)
        Me.UserPassContainer.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents QtyList As System.Windows.Forms.ComboBox
    Friend WithEvents Num2 As System.Windows.Forms.TextBox
    Friend WithEvents Num1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UserPassContainer As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CarrierList As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SolicitarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportarNumerosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerReporteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerIdentificadorDeEquipoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarCompañíaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button

End Class

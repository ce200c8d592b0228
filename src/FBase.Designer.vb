<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FBase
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
        Me.BCargarDatos = New System.Windows.Forms.Button()
        Me.LNombreFichDatos = New System.Windows.Forms.Label()
        Me.TBFichDatos = New System.Windows.Forms.TextBox()
        Me.DGVLista = New System.Windows.Forms.DataGridView()
        Me.BRegistrarDatos = New System.Windows.Forms.Button()
        Me.TBIndex = New System.Windows.Forms.TextBox()
        Me.BFin = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBCol0 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LBCol1 = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TBCol2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BUltimo = New System.Windows.Forms.Button()
        Me.BSiguiente = New System.Windows.Forms.Button()
        Me.BAnterior = New System.Windows.Forms.Button()
        Me.BPrimero = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BComboBoxDGV = New System.Windows.Forms.Button()
        Me.BTextBoxDGV = New System.Windows.Forms.Button()
        CType(Me.DGVLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BCargarDatos
        '
        Me.BCargarDatos.Location = New System.Drawing.Point(598, 15)
        Me.BCargarDatos.Name = "BCargarDatos"
        Me.BCargarDatos.Size = New System.Drawing.Size(62, 27)
        Me.BCargarDatos.TabIndex = 2
        Me.BCargarDatos.Text = "Cargar"
        Me.BCargarDatos.UseVisualStyleBackColor = True
        '
        'LNombreFichDatos
        '
        Me.LNombreFichDatos.AutoSize = True
        Me.LNombreFichDatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LNombreFichDatos.Location = New System.Drawing.Point(12, 22)
        Me.LNombreFichDatos.Name = "LNombreFichDatos"
        Me.LNombreFichDatos.Size = New System.Drawing.Size(154, 13)
        Me.LNombreFichDatos.TabIndex = 3
        Me.LNombreFichDatos.Text = "Fichero (csv) de los datos"
        '
        'TBFichDatos
        '
        Me.TBFichDatos.Location = New System.Drawing.Point(173, 19)
        Me.TBFichDatos.Name = "TBFichDatos"
        Me.TBFichDatos.Size = New System.Drawing.Size(205, 20)
        Me.TBFichDatos.TabIndex = 5
        '
        'DGVLista
        '
        Me.DGVLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVLista.Location = New System.Drawing.Point(405, 77)
        Me.DGVLista.Name = "DGVLista"
        Me.DGVLista.Size = New System.Drawing.Size(432, 250)
        Me.DGVLista.TabIndex = 6
        Me.DGVLista.VirtualMode = True
        '
        'BRegistrarDatos
        '
        Me.BRegistrarDatos.Location = New System.Drawing.Point(666, 15)
        Me.BRegistrarDatos.Name = "BRegistrarDatos"
        Me.BRegistrarDatos.Size = New System.Drawing.Size(62, 27)
        Me.BRegistrarDatos.TabIndex = 2
        Me.BRegistrarDatos.Text = "Registrar"
        Me.BRegistrarDatos.UseVisualStyleBackColor = True
        '
        'TBIndex
        '
        Me.TBIndex.Location = New System.Drawing.Point(553, 20)
        Me.TBIndex.Name = "TBIndex"
        Me.TBIndex.Size = New System.Drawing.Size(25, 20)
        Me.TBIndex.TabIndex = 12
        '
        'BFin
        '
        Me.BFin.Location = New System.Drawing.Point(775, 16)
        Me.BFin.Name = "BFin"
        Me.BFin.Size = New System.Drawing.Size(62, 27)
        Me.BFin.TabIndex = 16
        Me.BFin.Text = "Dejar"
        Me.BFin.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(402, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "DGV  Todos datos"
        '
        'CBCol0
        '
        Me.CBCol0.FormattingEnabled = True
        Me.CBCol0.Location = New System.Drawing.Point(41, 87)
        Me.CBCol0.Name = "CBCol0"
        Me.CBCol0.Size = New System.Drawing.Size(146, 21)
        Me.CBCol0.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "CB con datos de la columna 0"
        '
        'LBCol1
        '
        Me.LBCol1.FormattingEnabled = True
        Me.LBCol1.Location = New System.Drawing.Point(233, 87)
        Me.LBCol1.Name = "LBCol1"
        Me.LBCol1.Size = New System.Drawing.Size(142, 173)
        Me.LBCol1.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(230, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "LB con datos de la columna 1"
        '
        'TBCol2
        '
        Me.TBCol2.Location = New System.Drawing.Point(41, 242)
        Me.TBCol2.Name = "TBCol2"
        Me.TBCol2.Size = New System.Drawing.Size(146, 20)
        Me.TBCol2.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(39, 226)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(149, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "TB con datos de la columna 2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(39, 323)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Lectura circulare"
        '
        'BUltimo
        '
        Me.BUltimo.Location = New System.Drawing.Point(249, 339)
        Me.BUltimo.Name = "BUltimo"
        Me.BUltimo.Size = New System.Drawing.Size(68, 19)
        Me.BUltimo.TabIndex = 21
        Me.BUltimo.Text = "Ultimo"
        Me.BUltimo.UseVisualStyleBackColor = True
        '
        'BSiguiente
        '
        Me.BSiguiente.Location = New System.Drawing.Point(181, 339)
        Me.BSiguiente.Name = "BSiguiente"
        Me.BSiguiente.Size = New System.Drawing.Size(62, 19)
        Me.BSiguiente.TabIndex = 22
        Me.BSiguiente.Text = "Siguiente"
        Me.BSiguiente.UseVisualStyleBackColor = True
        '
        'BAnterior
        '
        Me.BAnterior.Location = New System.Drawing.Point(111, 339)
        Me.BAnterior.Name = "BAnterior"
        Me.BAnterior.Size = New System.Drawing.Size(64, 19)
        Me.BAnterior.TabIndex = 19
        Me.BAnterior.Text = "Anterior"
        Me.BAnterior.UseVisualStyleBackColor = True
        '
        'BPrimero
        '
        Me.BPrimero.Location = New System.Drawing.Point(42, 339)
        Me.BPrimero.Name = "BPrimero"
        Me.BPrimero.Size = New System.Drawing.Size(63, 19)
        Me.BPrimero.TabIndex = 20
        Me.BPrimero.Text = "Primero"
        Me.BPrimero.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(402, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(145, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Indicio actual por verificacion"
        '
        'BComboBoxDGV
        '
        Me.BComboBoxDGV.Location = New System.Drawing.Point(487, 339)
        Me.BComboBoxDGV.Name = "BComboBoxDGV"
        Me.BComboBoxDGV.Size = New System.Drawing.Size(173, 25)
        Me.BComboBoxDGV.TabIndex = 24
        Me.BComboBoxDGV.Text = "Hacer ComboBox"
        Me.BComboBoxDGV.UseVisualStyleBackColor = True
        '
        'BTextBoxDGV
        '
        Me.BTextBoxDGV.Location = New System.Drawing.Point(666, 339)
        Me.BTextBoxDGV.Name = "BTextBoxDGV"
        Me.BTextBoxDGV.Size = New System.Drawing.Size(171, 25)
        Me.BTextBoxDGV.TabIndex = 24
        Me.BTextBoxDGV.Text = "Hacer TextBox"
        Me.BTextBoxDGV.UseVisualStyleBackColor = True
        '
        'FBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 376)
        Me.Controls.Add(Me.BTextBoxDGV)
        Me.Controls.Add(Me.BComboBoxDGV)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BUltimo)
        Me.Controls.Add(Me.BSiguiente)
        Me.Controls.Add(Me.BAnterior)
        Me.Controls.Add(Me.BPrimero)
        Me.Controls.Add(Me.LBCol1)
        Me.Controls.Add(Me.CBCol0)
        Me.Controls.Add(Me.DGVLista)
        Me.Controls.Add(Me.BFin)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TBFichDatos)
        Me.Controls.Add(Me.TBCol2)
        Me.Controls.Add(Me.TBIndex)
        Me.Controls.Add(Me.LNombreFichDatos)
        Me.Controls.Add(Me.BRegistrarDatos)
        Me.Controls.Add(Me.BCargarDatos)
        Me.Name = "FBase"
        Me.Text = "DGV Evvorio"
        CType(Me.DGVLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BCargarDatos As Button
    Friend WithEvents LNombreFichDatos As Label
    Friend WithEvents TBFichDatos As TextBox
    Friend WithEvents DGVLista As DataGridView
    Friend WithEvents BRegistrarDatos As Button
    Friend WithEvents TBIndex As TextBox
    Friend WithEvents BFin As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents CBCol0 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents LBCol1 As ListBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TBCol2 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Private WithEvents BUltimo As Button
    Private WithEvents BSiguiente As Button
    Private WithEvents BAnterior As Button
    Private WithEvents BPrimero As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents BComboBoxDGV As Button
    Friend WithEvents BTextBoxDGV As Button
End Class

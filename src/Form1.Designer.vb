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
        Me.lbDados = New System.Windows.Forms.ListBox()
        Me.btnEstudantes = New System.Windows.Forms.Button()
        Me.btnCursos = New System.Windows.Forms.Button()
        Me.btnFiltrarAlunosPorCurso = New System.Windows.Forms.Button()
        Me.btnFiltrarCursos = New System.Windows.Forms.Button()
        Me.btnCombinarDados = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbDados
        '
        Me.lbDados.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDados.FormattingEnabled = True
        Me.lbDados.ItemHeight = 21
        Me.lbDados.Location = New System.Drawing.Point(12, 29)
        Me.lbDados.Name = "lbDados"
        Me.lbDados.Size = New System.Drawing.Size(567, 277)
        Me.lbDados.TabIndex = 0
        '
        'btnEstudantes
        '
        Me.btnEstudantes.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEstudantes.Location = New System.Drawing.Point(12, 329)
        Me.btnEstudantes.Name = "btnEstudantes"
        Me.btnEstudantes.Size = New System.Drawing.Size(185, 49)
        Me.btnEstudantes.TabIndex = 1
        Me.btnEstudantes.Text = "Obter Estudantes"
        Me.btnEstudantes.UseVisualStyleBackColor = True
        '
        'btnCursos
        '
        Me.btnCursos.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCursos.Location = New System.Drawing.Point(203, 329)
        Me.btnCursos.Name = "btnCursos"
        Me.btnCursos.Size = New System.Drawing.Size(185, 49)
        Me.btnCursos.TabIndex = 1
        Me.btnCursos.Text = "Obter Cursos"
        Me.btnCursos.UseVisualStyleBackColor = True
        '
        'btnFiltrarAlunosPorCurso
        '
        Me.btnFiltrarAlunosPorCurso.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltrarAlunosPorCurso.Location = New System.Drawing.Point(394, 329)
        Me.btnFiltrarAlunosPorCurso.Name = "btnFiltrarAlunosPorCurso"
        Me.btnFiltrarAlunosPorCurso.Size = New System.Drawing.Size(185, 49)
        Me.btnFiltrarAlunosPorCurso.TabIndex = 1
        Me.btnFiltrarAlunosPorCurso.Text = "Filtrar Alunos por Curso"
        Me.btnFiltrarAlunosPorCurso.UseVisualStyleBackColor = True
        '
        'btnFiltrarCursos
        '
        Me.btnFiltrarCursos.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltrarCursos.Location = New System.Drawing.Point(13, 393)
        Me.btnFiltrarCursos.Name = "btnFiltrarCursos"
        Me.btnFiltrarCursos.Size = New System.Drawing.Size(184, 44)
        Me.btnFiltrarCursos.TabIndex = 2
        Me.btnFiltrarCursos.Text = "Filtrar Cursos"
        Me.btnFiltrarCursos.UseVisualStyleBackColor = True
        '
        'btnCombinarDados
        '
        Me.btnCombinarDados.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCombinarDados.Location = New System.Drawing.Point(204, 393)
        Me.btnCombinarDados.Name = "btnCombinarDados"
        Me.btnCombinarDados.Size = New System.Drawing.Size(184, 44)
        Me.btnCombinarDados.TabIndex = 2
        Me.btnCombinarDados.Text = "Combinar Dados"
        Me.btnCombinarDados.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Location = New System.Drawing.Point(395, 393)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(184, 44)
        Me.btnSair.TabIndex = 2
        Me.btnSair.Text = "Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(599, 451)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnCombinarDados)
        Me.Controls.Add(Me.btnFiltrarCursos)
        Me.Controls.Add(Me.btnFiltrarAlunosPorCurso)
        Me.Controls.Add(Me.btnCursos)
        Me.Controls.Add(Me.btnEstudantes)
        Me.Controls.Add(Me.lbDados)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Usando LINQ"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbDados As ListBox
    Friend WithEvents btnEstudantes As Button
    Friend WithEvents btnCursos As Button
    Friend WithEvents btnFiltrarAlunosPorCurso As Button
    Friend WithEvents btnFiltrarCursos As Button
    Friend WithEvents btnCombinarDados As Button
    Friend WithEvents btnSair As Button
End Class

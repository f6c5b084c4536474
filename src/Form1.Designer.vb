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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CleanCookies = New System.Windows.Forms.Button()
        Me.CleanCache = New System.Windows.Forms.Button()
        Me.Both = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cookies and Cache Cleaner"
        '
        'CleanCookies
        '
        Me.CleanCookies.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CleanCookies.Location = New System.Drawing.Point(46, 44)
        Me.CleanCookies.Name = "CleanCookies"
        Me.CleanCookies.Size = New System.Drawing.Size(114, 29)
        Me.CleanCookies.TabIndex = 1
        Me.CleanCookies.Text = "Clean Cookies"
        Me.CleanCookies.UseVisualStyleBackColor = True
        '
        'CleanCache
        '
        Me.CleanCache.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CleanCache.Location = New System.Drawing.Point(46, 79)
        Me.CleanCache.Name = "CleanCache"
        Me.CleanCache.Size = New System.Drawing.Size(114, 30)
        Me.CleanCache.TabIndex = 2
        Me.CleanCache.Text = "Clean Cache"
        Me.CleanCache.UseVisualStyleBackColor = True
        '
        'Both
        '
        Me.Both.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Both.Location = New System.Drawing.Point(46, 115)
        Me.Both.Name = "Both"
        Me.Both.Size = New System.Drawing.Size(114, 27)
        Me.Both.TabIndex = 3
        Me.Both.Text = "Clean Both"
        Me.Both.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(204, 169)
        Me.Controls.Add(Me.Both)
        Me.Controls.Add(Me.CleanCache)
        Me.Controls.Add(Me.CleanCookies)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Cleaner"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CleanCookies As System.Windows.Forms.Button
    Friend WithEvents CleanCache As System.Windows.Forms.Button
    Friend WithEvents Both As System.Windows.Forms.Button

End Class

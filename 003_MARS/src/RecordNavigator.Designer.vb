Partial Class RecordNavigator

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Control Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LastRecordButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents NextRecordButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PreviousRecordButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents FirstRecordButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents NavigatorBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    'NOTE: The following procedure is required by the Windows Control Designer
    'It can be modified using the Windows Control Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.LastRecordButton = New Infragistics.Win.Misc.UltraButton
        Me.NextRecordButton = New Infragistics.Win.Misc.UltraButton
        Me.PreviousRecordButton = New Infragistics.Win.Misc.UltraButton
        Me.FirstRecordButton = New Infragistics.Win.Misc.UltraButton
        Me.NavigatorBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        CType(Me.NavigatorBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LastRecordButton
        '
        Me.LastRecordButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastRecordButton.Location = New System.Drawing.Point(192, 0)
        Me.LastRecordButton.Name = "LastRecordButton"
        Me.LastRecordButton.Size = New System.Drawing.Size(32, 24)
        Me.LastRecordButton.TabIndex = 99
        Me.LastRecordButton.Text = ">|"
        '
        'NextRecordButton
        '
        Me.NextRecordButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextRecordButton.Location = New System.Drawing.Point(160, 0)
        Me.NextRecordButton.Name = "NextRecordButton"
        Me.NextRecordButton.Size = New System.Drawing.Size(32, 24)
        Me.NextRecordButton.TabIndex = 98
        Me.NextRecordButton.Text = ">"
        '
        'PreviousRecordButton
        '
        Me.PreviousRecordButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousRecordButton.Location = New System.Drawing.Point(32, 0)
        Me.PreviousRecordButton.Name = "PreviousRecordButton"
        Me.PreviousRecordButton.Size = New System.Drawing.Size(32, 24)
        Me.PreviousRecordButton.TabIndex = 97
        Me.PreviousRecordButton.Text = "<"
        '
        'FirstRecordButton
        '
        Me.FirstRecordButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstRecordButton.Name = "FirstRecordButton"
        Me.FirstRecordButton.Size = New System.Drawing.Size(32, 24)
        Me.FirstRecordButton.TabIndex = 96
        Me.FirstRecordButton.Text = "|<"
        '
        'NavigatorBox
        '
        Appearance1.FontData.SizeInPoints = 10
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Center
        Me.NavigatorBox.Appearance = Appearance1
        Me.NavigatorBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigatorBox.Location = New System.Drawing.Point(64, 0)
        Me.NavigatorBox.Name = "NavigatorBox"
        Me.NavigatorBox.ReadOnly = True
        Me.NavigatorBox.Size = New System.Drawing.Size(96, 24)
        Me.NavigatorBox.TabIndex = 95
        Me.NavigatorBox.TabStop = False
        '
        'RecordNavigator
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LastRecordButton, Me.NextRecordButton, Me.PreviousRecordButton, Me.FirstRecordButton, Me.NavigatorBox})
        Me.Name = "RecordNavigator"
        Me.Size = New System.Drawing.Size(224, 24)
        CType(Me.NavigatorBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.mImageBox = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.mUpdateButton = New System.Windows.Forms.Button
        Me.mLoadButton = New System.Windows.Forms.Button
        Me.mStopButton = New System.Windows.Forms.Button
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.mImageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.mImageBox)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(309, 387)
        Me.SplitContainer1.SplitterDistance = 340
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.Text = "SplitContainer1"
        '
        'mImageBox
        '
        Me.mImageBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mImageBox.Location = New System.Drawing.Point(0, 0)
        Me.mImageBox.Name = "mImageBox"
        Me.mImageBox.Size = New System.Drawing.Size(309, 340)
        Me.mImageBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.mImageBox.TabIndex = 0
        Me.mImageBox.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.mUpdateButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.mLoadButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.mStopButton, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(309, 43)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'mUpdateButton
        '
        Me.mUpdateButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mUpdateButton.Location = New System.Drawing.Point(106, 3)
        Me.mUpdateButton.Name = "mUpdateButton"
        Me.mUpdateButton.Size = New System.Drawing.Size(97, 37)
        Me.mUpdateButton.TabIndex = 2
        Me.mUpdateButton.Text = "Update"
        '
        'mLoadButton
        '
        Me.mLoadButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mLoadButton.Location = New System.Drawing.Point(3, 3)
        Me.mLoadButton.Name = "mLoadButton"
        Me.mLoadButton.Size = New System.Drawing.Size(97, 37)
        Me.mLoadButton.TabIndex = 1
        Me.mLoadButton.Text = "Load"
        '
        'mStopButton
        '
        Me.mStopButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mStopButton.Location = New System.Drawing.Point(209, 3)
        Me.mStopButton.Name = "mStopButton"
        Me.mStopButton.Size = New System.Drawing.Size(97, 37)
        Me.mStopButton.TabIndex = 3
        Me.mStopButton.Text = "Stop"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(309, 387)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Form1"
        Me.Text = "ImageLoader"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.mImageBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents mImageBox As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mUpdateButton As System.Windows.Forms.Button
    Friend WithEvents mLoadButton As System.Windows.Forms.Button
    Friend WithEvents mStopButton As System.Windows.Forms.Button

End Class

Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnSelSrc As System.Windows.Forms.Button
    Friend WithEvents lblsrc As System.Windows.Forms.Label
    Friend WithEvents lbldest As System.Windows.Forms.Label
    Friend WithEvents btnSelDest As System.Windows.Forms.Button
    Friend WithEvents lstSrc As System.Windows.Forms.ListBox
    Friend WithEvents lblSrcCount As System.Windows.Forms.Label
    Friend WithEvents btnStartCopy As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents txtNewDir As System.Windows.Forms.TextBox
    Friend WithEvents lblNewDir As System.Windows.Forms.Label
    Friend WithEvents btnUseDate As System.Windows.Forms.Button
    Friend WithEvents lstDest As System.Windows.Forms.ListBox
    Friend WithEvents lblDestCount As System.Windows.Forms.Label
    Friend WithEvents brnDestRefresh As System.Windows.Forms.Button
    Friend WithEvents lnkViewDest As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkViewSrc As System.Windows.Forms.LinkLabel
    Friend WithEvents btnDeleteSrc As System.Windows.Forms.Button
    Friend WithEvents lblAbout As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.btnSelSrc = New System.Windows.Forms.Button
        Me.lblsrc = New System.Windows.Forms.Label
        Me.lbldest = New System.Windows.Forms.Label
        Me.btnSelDest = New System.Windows.Forms.Button
        Me.lstSrc = New System.Windows.Forms.ListBox
        Me.lblSrcCount = New System.Windows.Forms.Label
        Me.btnStartCopy = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.txtNewDir = New System.Windows.Forms.TextBox
        Me.lblNewDir = New System.Windows.Forms.Label
        Me.btnUseDate = New System.Windows.Forms.Button
        Me.lstDest = New System.Windows.Forms.ListBox
        Me.lblDestCount = New System.Windows.Forms.Label
        Me.brnDestRefresh = New System.Windows.Forms.Button
        Me.lnkViewDest = New System.Windows.Forms.LinkLabel
        Me.lnkViewSrc = New System.Windows.Forms.LinkLabel
        Me.btnDeleteSrc = New System.Windows.Forms.Button
        Me.lblAbout = New System.Windows.Forms.LinkLabel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'btnSelSrc
        '
        Me.btnSelSrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelSrc.Location = New System.Drawing.Point(8, 16)
        Me.btnSelSrc.Name = "btnSelSrc"
        Me.btnSelSrc.Size = New System.Drawing.Size(80, 23)
        Me.btnSelSrc.TabIndex = 0
        Me.btnSelSrc.Text = "Source"
        Me.ToolTip1.SetToolTip(Me.btnSelSrc, "Where are the files located?")
        '
        'lblsrc
        '
        Me.lblsrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsrc.Location = New System.Drawing.Point(104, 16)
        Me.lblsrc.Name = "lblsrc"
        Me.lblsrc.Size = New System.Drawing.Size(400, 24)
        Me.lblsrc.TabIndex = 1
        Me.lblsrc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldest
        '
        Me.lbldest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldest.Location = New System.Drawing.Point(104, 56)
        Me.lbldest.Name = "lbldest"
        Me.lbldest.Size = New System.Drawing.Size(400, 24)
        Me.lbldest.TabIndex = 2
        Me.lbldest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSelDest
        '
        Me.btnSelDest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelDest.Location = New System.Drawing.Point(8, 56)
        Me.btnSelDest.Name = "btnSelDest"
        Me.btnSelDest.Size = New System.Drawing.Size(80, 23)
        Me.btnSelDest.TabIndex = 3
        Me.btnSelDest.Text = "Destination"
        Me.ToolTip1.SetToolTip(Me.btnSelDest, "Where do you want to copy them?")
        '
        'lstSrc
        '
        Me.lstSrc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstSrc.HorizontalScrollbar = True
        Me.lstSrc.Location = New System.Drawing.Point(8, 224)
        Me.lstSrc.Name = "lstSrc"
        Me.lstSrc.Size = New System.Drawing.Size(216, 65)
        Me.lstSrc.TabIndex = 5
        '
        'lblSrcCount
        '
        Me.lblSrcCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSrcCount.Location = New System.Drawing.Point(144, 200)
        Me.lblSrcCount.Name = "lblSrcCount"
        Me.lblSrcCount.Size = New System.Drawing.Size(120, 16)
        Me.lblSrcCount.TabIndex = 6
        Me.lblSrcCount.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnStartCopy
        '
        Me.btnStartCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartCopy.ForeColor = System.Drawing.Color.Green
        Me.btnStartCopy.Location = New System.Drawing.Point(8, 120)
        Me.btnStartCopy.Name = "btnStartCopy"
        Me.btnStartCopy.Size = New System.Drawing.Size(80, 24)
        Me.btnStartCopy.TabIndex = 7
        Me.btnStartCopy.Text = "Start Copy"
        Me.ToolTip1.SetToolTip(Me.btnStartCopy, "Start Copying the Files.")
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(104, 120)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(400, 32)
        Me.lblStatus.TabIndex = 8
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblStatus, "Message Window")
        '
        'txtNewDir
        '
        Me.txtNewDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewDir.Location = New System.Drawing.Point(208, 88)
        Me.txtNewDir.Name = "txtNewDir"
        Me.txtNewDir.Size = New System.Drawing.Size(192, 22)
        Me.txtNewDir.TabIndex = 9
        Me.txtNewDir.Text = ""
        '
        'lblNewDir
        '
        Me.lblNewDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewDir.Location = New System.Drawing.Point(8, 88)
        Me.lblNewDir.Name = "lblNewDir"
        Me.lblNewDir.Size = New System.Drawing.Size(200, 23)
        Me.lblNewDir.TabIndex = 10
        Me.lblNewDir.Text = "New Folder to Copy Images Into"
        '
        'btnUseDate
        '
        Me.btnUseDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUseDate.Location = New System.Drawing.Point(408, 88)
        Me.btnUseDate.Name = "btnUseDate"
        Me.btnUseDate.Size = New System.Drawing.Size(96, 23)
        Me.btnUseDate.TabIndex = 11
        Me.btnUseDate.Text = "Use Date"
        Me.ToolTip1.SetToolTip(Me.btnUseDate, "Use Date as Folder Name")
        '
        'lstDest
        '
        Me.lstDest.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstDest.HorizontalScrollbar = True
        Me.lstDest.Location = New System.Drawing.Point(272, 224)
        Me.lstDest.Name = "lstDest"
        Me.lstDest.Size = New System.Drawing.Size(216, 65)
        Me.lstDest.TabIndex = 12
        '
        'lblDestCount
        '
        Me.lblDestCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestCount.Location = New System.Drawing.Point(400, 200)
        Me.lblDestCount.Name = "lblDestCount"
        Me.lblDestCount.Size = New System.Drawing.Size(120, 16)
        Me.lblDestCount.TabIndex = 13
        Me.lblDestCount.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'brnDestRefresh
        '
        Me.brnDestRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brnDestRefresh.Location = New System.Drawing.Point(152, 160)
        Me.brnDestRefresh.Name = "brnDestRefresh"
        Me.brnDestRefresh.Size = New System.Drawing.Size(136, 23)
        Me.brnDestRefresh.TabIndex = 14
        Me.brnDestRefresh.Text = "Update File Lists"
        Me.ToolTip1.SetToolTip(Me.brnDestRefresh, "Update the Source and Destination File Lists")
        '
        'lnkViewDest
        '
        Me.lnkViewDest.Location = New System.Drawing.Point(272, 200)
        Me.lnkViewDest.Name = "lnkViewDest"
        Me.lnkViewDest.Size = New System.Drawing.Size(120, 16)
        Me.lnkViewDest.TabIndex = 16
        Me.lnkViewDest.TabStop = True
        Me.lnkViewDest.Text = "View Files"
        Me.ToolTip1.SetToolTip(Me.lnkViewDest, "View the desination Folder in Windows Explorer")
        '
        'lnkViewSrc
        '
        Me.lnkViewSrc.Location = New System.Drawing.Point(8, 200)
        Me.lnkViewSrc.Name = "lnkViewSrc"
        Me.lnkViewSrc.Size = New System.Drawing.Size(120, 16)
        Me.lnkViewSrc.TabIndex = 17
        Me.lnkViewSrc.TabStop = True
        Me.lnkViewSrc.Text = "View Files"
        Me.ToolTip1.SetToolTip(Me.lnkViewSrc, "View the Source Folder in Windows Explorer")
        '
        'btnDeleteSrc
        '
        Me.btnDeleteSrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteSrc.ForeColor = System.Drawing.Color.Red
        Me.btnDeleteSrc.Location = New System.Drawing.Point(8, 160)
        Me.btnDeleteSrc.Name = "btnDeleteSrc"
        Me.btnDeleteSrc.Size = New System.Drawing.Size(136, 23)
        Me.btnDeleteSrc.TabIndex = 18
        Me.btnDeleteSrc.Text = "Delete Source Files"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSrc, "Delete Source Files")
        '
        'lblAbout
        '
        Me.lblAbout.Location = New System.Drawing.Point(0, 288)
        Me.lblAbout.Name = "lblAbout"
        Me.lblAbout.Size = New System.Drawing.Size(40, 16)
        Me.lblAbout.TabIndex = 19
        Me.lblAbout.TabStop = True
        Me.lblAbout.Text = "about"
        Me.ToolTip1.SetToolTip(Me.lblAbout, "About this Program")
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(304, 160)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(200, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.ProgressBar1, "Event Progress")
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(514, 304)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblAbout)
        Me.Controls.Add(Me.btnDeleteSrc)
        Me.Controls.Add(Me.lnkViewSrc)
        Me.Controls.Add(Me.lnkViewDest)
        Me.Controls.Add(Me.brnDestRefresh)
        Me.Controls.Add(Me.lblDestCount)
        Me.Controls.Add(Me.lstDest)
        Me.Controls.Add(Me.btnUseDate)
        Me.Controls.Add(Me.lblNewDir)
        Me.Controls.Add(Me.txtNewDir)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnStartCopy)
        Me.Controls.Add(Me.lblSrcCount)
        Me.Controls.Add(Me.lstSrc)
        Me.Controls.Add(Me.btnSelDest)
        Me.Controls.Add(Me.lbldest)
        Me.Controls.Add(Me.lblsrc)
        Me.Controls.Add(Me.btnSelSrc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Quick Image Transfer"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

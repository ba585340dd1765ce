Partial Class ObnoNo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ObnoNo))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numLat = New System.Windows.Forms.NumericUpDown()
        Me.numLng = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.clmEventType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.clmMarkerIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmLat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmLng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmSecond = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTeamNo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.clmDirection = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.clmImageUrl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numZoom = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtCatchText = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtDateString = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtTeam3_Description = New System.Windows.Forms.TextBox()
        Me.txtTeam2_Description = New System.Windows.Forms.TextBox()
        Me.txtTeam1_Description = New System.Windows.Forms.TextBox()
        Me.numTeam3_Troops = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTeam3_Commander = New System.Windows.Forms.TextBox()
        Me.numTeam2_Troops = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTeam2_Commander = New System.Windows.Forms.TextBox()
        Me.numTeam1_Troops = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTeam1_Commander = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdLineInsert = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdCopyMapToStart = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtScenarioName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numStartZoom = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.numStartLat = New System.Windows.Forms.NumericUpDown()
        Me.numStartLng = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdDown = New System.Windows.Forms.Button()
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.cmdResetMap = New System.Windows.Forms.Button()
        Me.cmdZoomOut = New System.Windows.Forms.Button()
        Me.cmdZoomUp = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.numLng_back = New System.Windows.Forms.NumericUpDown()
        Me.numLat_back = New System.Windows.Forms.NumericUpDown()
        Me.txtAddr = New System.Windows.Forms.TextBox()
        Me.txtUnit = New System.Windows.Forms.TextBox()
        Me.pnlWebBrowser = New System.Windows.Forms.Panel()
        Me.brsGps = New System.Windows.Forms.WebBrowser()
        Me.cmdInsert = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkLatLngOverwrite = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.dgvCurrentMarker = New System.Windows.Forms.DataGridView()
        Me.clmIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTeamName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmLat2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmLng2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTeamNo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmDirection2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.cmdLoadScen = New System.Windows.Forms.Button()
        Me.txtSCEN_NO = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmdSaveScen = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdSaveToText = New System.Windows.Forms.Button()
        Me.cmdLoadByText = New System.Windows.Forms.Button()
        Me.cmdExecTest = New System.Windows.Forms.Button()
        Me.pnlLoading = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.TextBox()
        Me.cmdClearScenario = New System.Windows.Forms.Button()
        CType(Me.numLat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLng, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.numTeam3_Troops, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTeam2_Troops, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTeam1_Troops, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStartZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStartLat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStartLng, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numLng_back, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLat_back, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWebBrowser.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvCurrentMarker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoading.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.LightBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "緯度"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numLat
        '
        Me.numLat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numLat.DecimalPlaces = 6
        Me.numLat.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numLat.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numLat.Location = New System.Drawing.Point(8, 40)
        Me.numLat.Margin = New System.Windows.Forms.Padding(4)
        Me.numLat.Maximum = New Decimal(New Integer() {91, 0, 0, 0})
        Me.numLat.Minimum = New Decimal(New Integer() {91, 0, 0, -2147483648})
        Me.numLat.Name = "numLat"
        Me.numLat.ReadOnly = True
        Me.numLat.Size = New System.Drawing.Size(107, 22)
        Me.numLat.TabIndex = 0
        Me.numLat.TabStop = False
        Me.numLat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLat.ThousandsSeparator = True
        '
        'numLng
        '
        Me.numLng.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numLng.DecimalPlaces = 6
        Me.numLng.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numLng.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numLng.Location = New System.Drawing.Point(8, 86)
        Me.numLng.Margin = New System.Windows.Forms.Padding(4)
        Me.numLng.Maximum = New Decimal(New Integer() {181, 0, 0, 0})
        Me.numLng.Minimum = New Decimal(New Integer() {181, 0, 0, -2147483648})
        Me.numLng.Name = "numLng"
        Me.numLng.ReadOnly = True
        Me.numLng.Size = New System.Drawing.Size(107, 22)
        Me.numLng.TabIndex = 1
        Me.numLng.TabStop = False
        Me.numLng.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLng.ThousandsSeparator = True
        Me.numLng.Value = New Decimal(New Integer() {1231, 0, 0, 65536})
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.LightBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 22)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "経度"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvList
        '
        Me.dgvList.AllowDrop = True
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmEventType, Me.clmMarkerIndex, Me.clmLat, Me.clmLng, Me.clmSecond, Me.clmTeamNo, Me.clmDirection, Me.clmImageUrl, Me.clmMessage})
        Me.dgvList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvList.Location = New System.Drawing.Point(7, 102)
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowTemplate.Height = 21
        Me.dgvList.Size = New System.Drawing.Size(1129, 248)
        Me.dgvList.TabIndex = 15
        '
        'clmEventType
        '
        Me.clmEventType.HeaderText = "イベント型"
        Me.clmEventType.Items.AddRange(New Object() {"ユニット追加", "ユニット移動", "ユニット削除", "戦闘", "吹き出しメッセージ", "解説メッセージ", "地図移動", "ウエイト"})
        Me.clmEventType.Name = "clmEventType"
        Me.clmEventType.Width = 150
        '
        'clmMarkerIndex
        '
        Me.clmMarkerIndex.HeaderText = "ユニット番号"
        Me.clmMarkerIndex.MaxInputLength = 2
        Me.clmMarkerIndex.Name = "clmMarkerIndex"
        Me.clmMarkerIndex.ReadOnly = True
        Me.clmMarkerIndex.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmMarkerIndex.Width = 70
        '
        'clmLat
        '
        Me.clmLat.HeaderText = "緯度"
        Me.clmLat.MaxInputLength = 10
        Me.clmLat.Name = "clmLat"
        Me.clmLat.ReadOnly = True
        Me.clmLat.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmLng
        '
        Me.clmLng.HeaderText = "経度"
        Me.clmLng.MaxInputLength = 10
        Me.clmLng.Name = "clmLng"
        Me.clmLng.ReadOnly = True
        Me.clmLng.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmSecond
        '
        Me.clmSecond.HeaderText = "秒数"
        Me.clmSecond.MaxInputLength = 2
        Me.clmSecond.Name = "clmSecond"
        Me.clmSecond.ReadOnly = True
        Me.clmSecond.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmSecond.Width = 60
        '
        'clmTeamNo
        '
        Me.clmTeamNo.HeaderText = "チーム番号"
        Me.clmTeamNo.Items.AddRange(New Object() {"1:赤", "2:青", "3:緑", "--"})
        Me.clmTeamNo.Name = "clmTeamNo"
        Me.clmTeamNo.ReadOnly = True
        Me.clmTeamNo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmTeamNo.Width = 80
        '
        'clmDirection
        '
        Me.clmDirection.HeaderText = "方向番号"
        Me.clmDirection.Items.AddRange(New Object() {"0:↑", "1:↗", "2:→", "3:↘", "4:↓", "5:↙", "6:←", "7:↖", "--"})
        Me.clmDirection.Name = "clmDirection"
        Me.clmDirection.ReadOnly = True
        Me.clmDirection.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmDirection.Width = 75
        '
        'clmImageUrl
        '
        Me.clmImageUrl.HeaderText = "画像URL"
        Me.clmImageUrl.MaxInputLength = 250
        Me.clmImageUrl.Name = "clmImageUrl"
        Me.clmImageUrl.ReadOnly = True
        Me.clmImageUrl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmImageUrl.Visible = False
        Me.clmImageUrl.Width = 150
        '
        'clmMessage
        '
        Me.clmMessage.HeaderText = "メッセージ／その他"
        Me.clmMessage.MaxInputLength = 170
        Me.clmMessage.Name = "clmMessage"
        Me.clmMessage.ReadOnly = True
        Me.clmMessage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmMessage.Width = 450
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightBlue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 80)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 22)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "イベントリスト"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numZoom
        '
        Me.numZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numZoom.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numZoom.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numZoom.Location = New System.Drawing.Point(8, 132)
        Me.numZoom.Margin = New System.Windows.Forms.Padding(4)
        Me.numZoom.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.numZoom.Name = "numZoom"
        Me.numZoom.ReadOnly = True
        Me.numZoom.Size = New System.Drawing.Size(47, 22)
        Me.numZoom.TabIndex = 2
        Me.numZoom.TabStop = False
        Me.numZoom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.LightBlue
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 110)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 22)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "ズーム"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Location = New System.Drawing.Point(1, 38)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AllowDrop = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label29)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtCatchText)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtDateString)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label21)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label23)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTeam3_Description)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTeam2_Description)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTeam1_Description)
        Me.SplitContainer1.Panel1.Controls.Add(Me.numTeam3_Troops)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label18)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTeam3_Commander)
        Me.SplitContainer1.Panel1.Controls.Add(Me.numTeam2_Troops)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTeam2_Commander)
        Me.SplitContainer1.Panel1.Controls.Add(Me.numTeam1_Troops)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTeam1_Commander)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdLineInsert)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdDelete)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdCopyMapToStart)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtScenarioName)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.numStartZoom)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.numStartLat)
        Me.SplitContainer1.Panel1.Controls.Add(Me.numStartLng)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdDown)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdUp)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvList)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1180, 717)
        Me.SplitContainer1.SplitterDistance = 357
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.LightBlue
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(7, 52)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(92, 22)
        Me.Label29.TabIndex = 50
        Me.Label29.Text = "ｼﾅﾘｵ紹介"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCatchText
        '
        Me.txtCatchText.Location = New System.Drawing.Point(101, 52)
        Me.txtCatchText.MaxLength = 40
        Me.txtCatchText.Name = "txtCatchText"
        Me.txtCatchText.Size = New System.Drawing.Size(214, 22)
        Me.txtCatchText.TabIndex = 2
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.LightBlue
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(7, 29)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(92, 22)
        Me.Label24.TabIndex = 48
        Me.Label24.Text = "日付表示"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDateString
        '
        Me.txtDateString.Location = New System.Drawing.Point(101, 29)
        Me.txtDateString.MaxLength = 30
        Me.txtDateString.Name = "txtDateString"
        Me.txtDateString.Size = New System.Drawing.Size(214, 22)
        Me.txtDateString.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.YellowGreen
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(760, 74)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 22)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "解説"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(760, 52)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 22)
        Me.Label22.TabIndex = 45
        Me.Label22.Text = "解説"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.DarkSalmon
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(760, 29)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 22)
        Me.Label23.TabIndex = 44
        Me.Label23.Text = "解説"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTeam3_Description
        '
        Me.txtTeam3_Description.Location = New System.Drawing.Point(807, 74)
        Me.txtTeam3_Description.MaxLength = 130
        Me.txtTeam3_Description.Name = "txtTeam3_Description"
        Me.txtTeam3_Description.Size = New System.Drawing.Size(333, 22)
        Me.txtTeam3_Description.TabIndex = 14
        '
        'txtTeam2_Description
        '
        Me.txtTeam2_Description.Location = New System.Drawing.Point(807, 52)
        Me.txtTeam2_Description.MaxLength = 130
        Me.txtTeam2_Description.Name = "txtTeam2_Description"
        Me.txtTeam2_Description.Size = New System.Drawing.Size(333, 22)
        Me.txtTeam2_Description.TabIndex = 11
        '
        'txtTeam1_Description
        '
        Me.txtTeam1_Description.Location = New System.Drawing.Point(807, 29)
        Me.txtTeam1_Description.MaxLength = 130
        Me.txtTeam1_Description.Name = "txtTeam1_Description"
        Me.txtTeam1_Description.Size = New System.Drawing.Size(333, 22)
        Me.txtTeam1_Description.TabIndex = 8
        '
        'numTeam3_Troops
        '
        Me.numTeam3_Troops.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numTeam3_Troops.Location = New System.Drawing.Point(671, 74)
        Me.numTeam3_Troops.Margin = New System.Windows.Forms.Padding(4)
        Me.numTeam3_Troops.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.numTeam3_Troops.Name = "numTeam3_Troops"
        Me.numTeam3_Troops.Size = New System.Drawing.Size(87, 22)
        Me.numTeam3_Troops.TabIndex = 13
        Me.numTeam3_Troops.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numTeam3_Troops.ThousandsSeparator = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.YellowGreen
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(627, 74)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 22)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "人員"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.YellowGreen
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(416, 74)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 22)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "司令官"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTeam3_Commander
        '
        Me.txtTeam3_Commander.Location = New System.Drawing.Point(481, 74)
        Me.txtTeam3_Commander.MaxLength = 10
        Me.txtTeam3_Commander.Name = "txtTeam3_Commander"
        Me.txtTeam3_Commander.Size = New System.Drawing.Size(144, 22)
        Me.txtTeam3_Commander.TabIndex = 12
        '
        'numTeam2_Troops
        '
        Me.numTeam2_Troops.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numTeam2_Troops.Location = New System.Drawing.Point(671, 52)
        Me.numTeam2_Troops.Margin = New System.Windows.Forms.Padding(4)
        Me.numTeam2_Troops.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.numTeam2_Troops.Name = "numTeam2_Troops"
        Me.numTeam2_Troops.Size = New System.Drawing.Size(87, 22)
        Me.numTeam2_Troops.TabIndex = 10
        Me.numTeam2_Troops.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numTeam2_Troops.ThousandsSeparator = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(627, 52)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 22)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "人員"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(416, 52)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 22)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "司令官"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTeam2_Commander
        '
        Me.txtTeam2_Commander.Location = New System.Drawing.Point(481, 52)
        Me.txtTeam2_Commander.MaxLength = 10
        Me.txtTeam2_Commander.Name = "txtTeam2_Commander"
        Me.txtTeam2_Commander.Size = New System.Drawing.Size(144, 22)
        Me.txtTeam2_Commander.TabIndex = 9
        '
        'numTeam1_Troops
        '
        Me.numTeam1_Troops.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numTeam1_Troops.Location = New System.Drawing.Point(671, 29)
        Me.numTeam1_Troops.Margin = New System.Windows.Forms.Padding(4)
        Me.numTeam1_Troops.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.numTeam1_Troops.Name = "numTeam1_Troops"
        Me.numTeam1_Troops.Size = New System.Drawing.Size(87, 22)
        Me.numTeam1_Troops.TabIndex = 7
        Me.numTeam1_Troops.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numTeam1_Troops.ThousandsSeparator = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.DarkSalmon
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(627, 29)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 22)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "人員"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.DarkSalmon
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(416, 29)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 22)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "司令官"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTeam1_Commander
        '
        Me.txtTeam1_Commander.Location = New System.Drawing.Point(481, 29)
        Me.txtTeam1_Commander.MaxLength = 10
        Me.txtTeam1_Commander.Name = "txtTeam1_Commander"
        Me.txtTeam1_Commander.Size = New System.Drawing.Size(144, 22)
        Me.txtTeam1_Commander.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.YellowGreen
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(322, 74)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 22)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "3:緑チーム"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(322, 52)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 22)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "2:青チーム"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.DarkSalmon
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(322, 29)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 22)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "1:赤チーム"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdLineInsert
        '
        Me.cmdLineInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLineInsert.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdLineInsert.Location = New System.Drawing.Point(1139, 203)
        Me.cmdLineInsert.Name = "cmdLineInsert"
        Me.cmdLineInsert.Size = New System.Drawing.Size(34, 46)
        Me.cmdLineInsert.TabIndex = 20
        Me.cmdLineInsert.TabStop = False
        Me.cmdLineInsert.Text = "挿"
        Me.cmdLineInsert.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.Red
        Me.cmdDelete.Location = New System.Drawing.Point(1139, 251)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(34, 46)
        Me.cmdDelete.TabIndex = 19
        Me.cmdDelete.TabStop = False
        Me.cmdDelete.Text = "削"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdCopyMapToStart
        '
        Me.cmdCopyMapToStart.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCopyMapToStart.Location = New System.Drawing.Point(877, 4)
        Me.cmdCopyMapToStart.Name = "cmdCopyMapToStart"
        Me.cmdCopyMapToStart.Size = New System.Drawing.Size(205, 26)
        Me.cmdCopyMapToStart.TabIndex = 7
        Me.cmdCopyMapToStart.TabStop = False
        Me.cmdCopyMapToStart.Text = "<---現在マーカー位置から取得する"
        Me.cmdCopyMapToStart.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightBlue
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 6)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 22)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "シナリオ名"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtScenarioName
        '
        Me.txtScenarioName.Location = New System.Drawing.Point(101, 6)
        Me.txtScenarioName.MaxLength = 30
        Me.txtScenarioName.Name = "txtScenarioName"
        Me.txtScenarioName.Size = New System.Drawing.Size(214, 22)
        Me.txtScenarioName.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightBlue
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(322, 6)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 22)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "開始位置"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numStartZoom
        '
        Me.numStartZoom.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numStartZoom.Location = New System.Drawing.Point(825, 6)
        Me.numStartZoom.Margin = New System.Windows.Forms.Padding(4)
        Me.numStartZoom.Name = "numStartZoom"
        Me.numStartZoom.Size = New System.Drawing.Size(47, 22)
        Me.numStartZoom.TabIndex = 5
        Me.numStartZoom.TabStop = False
        Me.numStartZoom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightBlue
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(416, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 22)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "緯度"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightBlue
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(760, 6)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 22)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "ズーム"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numStartLat
        '
        Me.numStartLat.DecimalPlaces = 6
        Me.numStartLat.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numStartLat.Location = New System.Drawing.Point(481, 6)
        Me.numStartLat.Margin = New System.Windows.Forms.Padding(4)
        Me.numStartLat.Maximum = New Decimal(New Integer() {91, 0, 0, 0})
        Me.numStartLat.Minimum = New Decimal(New Integer() {91, 0, 0, -2147483648})
        Me.numStartLat.Name = "numStartLat"
        Me.numStartLat.Size = New System.Drawing.Size(105, 22)
        Me.numStartLat.TabIndex = 3
        Me.numStartLat.TabStop = False
        Me.numStartLat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numStartLat.ThousandsSeparator = True
        '
        'numStartLng
        '
        Me.numStartLng.DecimalPlaces = 6
        Me.numStartLng.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numStartLng.Location = New System.Drawing.Point(652, 6)
        Me.numStartLng.Margin = New System.Windows.Forms.Padding(4)
        Me.numStartLng.Maximum = New Decimal(New Integer() {181, 0, 0, 0})
        Me.numStartLng.Minimum = New Decimal(New Integer() {181, 0, 0, -2147483648})
        Me.numStartLng.Name = "numStartLng"
        Me.numStartLng.Size = New System.Drawing.Size(106, 22)
        Me.numStartLng.TabIndex = 4
        Me.numStartLng.TabStop = False
        Me.numStartLng.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numStartLng.ThousandsSeparator = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.LightBlue
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(588, 6)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 22)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "経度"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdDown
        '
        Me.cmdDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDown.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDown.Location = New System.Drawing.Point(1139, 152)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(34, 46)
        Me.cmdDown.TabIndex = 8
        Me.cmdDown.TabStop = False
        Me.cmdDown.Text = "↓"
        Me.cmdDown.UseVisualStyleBackColor = True
        '
        'cmdUp
        '
        Me.cmdUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUp.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdUp.Location = New System.Drawing.Point(1139, 102)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(34, 46)
        Me.cmdUp.TabIndex = 7
        Me.cmdUp.TabStop = False
        Me.cmdUp.Text = "↑"
        Me.cmdUp.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Location = New System.Drawing.Point(3, -4)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdResetMap)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdZoomOut)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdZoomUp)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.pnlWebBrowser)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdInsert)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label26)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvCurrentMarker)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label25)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtMessage)
        Me.SplitContainer2.Size = New System.Drawing.Size(1170, 354)
        Me.SplitContainer2.SplitterDistance = 887
        Me.SplitContainer2.TabIndex = 11
        '
        'cmdResetMap
        '
        Me.cmdResetMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdResetMap.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdResetMap.Location = New System.Drawing.Point(837, 304)
        Me.cmdResetMap.Name = "cmdResetMap"
        Me.cmdResetMap.Size = New System.Drawing.Size(45, 39)
        Me.cmdResetMap.TabIndex = 16
        Me.cmdResetMap.TabStop = False
        Me.cmdResetMap.Text = "地図再読"
        Me.cmdResetMap.UseVisualStyleBackColor = True
        '
        'cmdZoomOut
        '
        Me.cmdZoomOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdZoomOut.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdZoomOut.Location = New System.Drawing.Point(792, 304)
        Me.cmdZoomOut.Name = "cmdZoomOut"
        Me.cmdZoomOut.Size = New System.Drawing.Size(45, 39)
        Me.cmdZoomOut.TabIndex = 13
        Me.cmdZoomOut.TabStop = False
        Me.cmdZoomOut.Text = "地図縮小"
        Me.cmdZoomOut.UseVisualStyleBackColor = True
        '
        'cmdZoomUp
        '
        Me.cmdZoomUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdZoomUp.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdZoomUp.Location = New System.Drawing.Point(747, 304)
        Me.cmdZoomUp.Name = "cmdZoomUp"
        Me.cmdZoomUp.Size = New System.Drawing.Size(45, 39)
        Me.cmdZoomUp.TabIndex = 12
        Me.cmdZoomUp.TabStop = False
        Me.cmdZoomUp.Text = "地図拡大"
        Me.cmdZoomUp.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.numLng_back)
        Me.GroupBox1.Controls.Add(Me.numLat_back)
        Me.GroupBox1.Controls.Add(Me.txtAddr)
        Me.GroupBox1.Controls.Add(Me.txtUnit)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.numLat)
        Me.GroupBox1.Controls.Add(Me.numLng)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.numZoom)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(747, 140)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(130, 160)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "現在ﾏｰｶｰ位置"
        '
        'numLng_back
        '
        Me.numLng_back.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numLng_back.DecimalPlaces = 6
        Me.numLng_back.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numLng_back.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numLng_back.Location = New System.Drawing.Point(71, 64)
        Me.numLng_back.Margin = New System.Windows.Forms.Padding(4)
        Me.numLng_back.Maximum = New Decimal(New Integer() {181, 0, 0, 0})
        Me.numLng_back.Minimum = New Decimal(New Integer() {181, 0, 0, -2147483648})
        Me.numLng_back.Name = "numLng_back"
        Me.numLng_back.ReadOnly = True
        Me.numLng_back.Size = New System.Drawing.Size(52, 22)
        Me.numLng_back.TabIndex = 11
        Me.numLng_back.TabStop = False
        Me.numLng_back.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLng_back.ThousandsSeparator = True
        Me.numLng_back.Visible = False
        '
        'numLat_back
        '
        Me.numLat_back.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numLat_back.DecimalPlaces = 6
        Me.numLat_back.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numLat_back.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numLat_back.Location = New System.Drawing.Point(71, 18)
        Me.numLat_back.Margin = New System.Windows.Forms.Padding(4)
        Me.numLat_back.Maximum = New Decimal(New Integer() {91, 0, 0, 0})
        Me.numLat_back.Minimum = New Decimal(New Integer() {91, 0, 0, -2147483648})
        Me.numLat_back.Name = "numLat_back"
        Me.numLat_back.ReadOnly = True
        Me.numLat_back.Size = New System.Drawing.Size(52, 22)
        Me.numLat_back.TabIndex = 10
        Me.numLat_back.TabStop = False
        Me.numLat_back.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLat_back.ThousandsSeparator = True
        Me.numLat_back.Visible = False
        '
        'txtAddr
        '
        Me.txtAddr.Location = New System.Drawing.Point(55, 132)
        Me.txtAddr.Name = "txtAddr"
        Me.txtAddr.ReadOnly = True
        Me.txtAddr.Size = New System.Drawing.Size(73, 22)
        Me.txtAddr.TabIndex = 9
        Me.txtAddr.TabStop = False
        Me.txtAddr.Visible = False
        '
        'txtUnit
        '
        Me.txtUnit.Location = New System.Drawing.Point(73, 110)
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.ReadOnly = True
        Me.txtUnit.Size = New System.Drawing.Size(20, 22)
        Me.txtUnit.TabIndex = 8
        Me.txtUnit.TabStop = False
        Me.txtUnit.Visible = False
        '
        'pnlWebBrowser
        '
        Me.pnlWebBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlWebBrowser.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlWebBrowser.Controls.Add(Me.brsGps)
        Me.pnlWebBrowser.Location = New System.Drawing.Point(3, 4)
        Me.pnlWebBrowser.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlWebBrowser.Name = "pnlWebBrowser"
        Me.pnlWebBrowser.Size = New System.Drawing.Size(741, 345)
        Me.pnlWebBrowser.TabIndex = 1
        '
        'brsGps
        '
        Me.brsGps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.brsGps.Location = New System.Drawing.Point(0, -1)
        Me.brsGps.Margin = New System.Windows.Forms.Padding(4)
        Me.brsGps.MinimumSize = New System.Drawing.Size(27, 25)
        Me.brsGps.Name = "brsGps"
        Me.brsGps.ScriptErrorsSuppressed = True
        Me.brsGps.ScrollBarsEnabled = False
        Me.brsGps.Size = New System.Drawing.Size(736, 342)
        Me.brsGps.TabIndex = 0
        Me.brsGps.TabStop = False
        '
        'cmdInsert
        '
        Me.cmdInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInsert.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdInsert.Location = New System.Drawing.Point(747, 6)
        Me.cmdInsert.Name = "cmdInsert"
        Me.cmdInsert.Size = New System.Drawing.Size(132, 59)
        Me.cmdInsert.TabIndex = 10
        Me.cmdInsert.TabStop = False
        Me.cmdInsert.Text = "イベントリストへﾏｰｶｰ緯度/経度を差し込む"
        Me.cmdInsert.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightBlue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 54)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "地図"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.chkLatLngOverwrite)
        Me.GroupBox3.Location = New System.Drawing.Point(747, 60)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(133, 77)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        '
        'chkLatLngOverwrite
        '
        Me.chkLatLngOverwrite.Location = New System.Drawing.Point(8, 13)
        Me.chkLatLngOverwrite.Name = "chkLatLngOverwrite"
        Me.chkLatLngOverwrite.Size = New System.Drawing.Size(120, 57)
        Me.chkLatLngOverwrite.TabIndex = 14
        Me.chkLatLngOverwrite.Text = "地図クリックで、緯度・経度を書き換える"
        Me.chkLatLngOverwrite.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.Color.LightBlue
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(4, 187)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(266, 22)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "現在位置確認リスト"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvCurrentMarker
        '
        Me.dgvCurrentMarker.AllowUserToAddRows = False
        Me.dgvCurrentMarker.AllowUserToDeleteRows = False
        Me.dgvCurrentMarker.AllowUserToResizeColumns = False
        Me.dgvCurrentMarker.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvCurrentMarker.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCurrentMarker.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCurrentMarker.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvCurrentMarker.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCurrentMarker.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmIdx, Me.clmMemo, Me.clmTeamName, Me.clmLat2, Me.clmLng2, Me.clmTeamNo2, Me.clmDirection2})
        Me.dgvCurrentMarker.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnF2
        Me.dgvCurrentMarker.Location = New System.Drawing.Point(4, 210)
        Me.dgvCurrentMarker.MultiSelect = False
        Me.dgvCurrentMarker.Name = "dgvCurrentMarker"
        Me.dgvCurrentMarker.ReadOnly = True
        Me.dgvCurrentMarker.RowHeadersVisible = False
        Me.dgvCurrentMarker.RowTemplate.Height = 21
        Me.dgvCurrentMarker.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCurrentMarker.Size = New System.Drawing.Size(266, 136)
        Me.dgvCurrentMarker.TabIndex = 17
        Me.dgvCurrentMarker.TabStop = False
        '
        'clmIdx
        '
        Me.clmIdx.HeaderText = "番号"
        Me.clmIdx.Name = "clmIdx"
        Me.clmIdx.ReadOnly = True
        Me.clmIdx.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmIdx.Width = 50
        '
        'clmMemo
        '
        Me.clmMemo.HeaderText = "武将名(ﾒｯｾｰｼﾞ欄)"
        Me.clmMemo.Name = "clmMemo"
        Me.clmMemo.ReadOnly = True
        Me.clmMemo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmMemo.Width = 150
        '
        'clmTeamName
        '
        Me.clmTeamName.HeaderText = "チーム"
        Me.clmTeamName.Name = "clmTeamName"
        Me.clmTeamName.ReadOnly = True
        Me.clmTeamName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmTeamName.Width = 65
        '
        'clmLat2
        '
        Me.clmLat2.HeaderText = "緯度"
        Me.clmLat2.Name = "clmLat2"
        Me.clmLat2.ReadOnly = True
        Me.clmLat2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmLat2.Visible = False
        '
        'clmLng2
        '
        Me.clmLng2.HeaderText = "経度"
        Me.clmLng2.Name = "clmLng2"
        Me.clmLng2.ReadOnly = True
        Me.clmLng2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmLng2.Visible = False
        '
        'clmTeamNo2
        '
        Me.clmTeamNo2.HeaderText = "チーム"
        Me.clmTeamNo2.Name = "clmTeamNo2"
        Me.clmTeamNo2.ReadOnly = True
        Me.clmTeamNo2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmTeamNo2.Visible = False
        Me.clmTeamNo2.Width = 90
        '
        'clmDirection2
        '
        Me.clmDirection2.HeaderText = "方向番号"
        Me.clmDirection2.Name = "clmDirection2"
        Me.clmDirection2.ReadOnly = True
        Me.clmDirection2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmDirection2.Visible = False
        '
        'Label25
        '
        Me.Label25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.BackColor = System.Drawing.Color.LightBlue
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(4, 8)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(266, 22)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "文章編集ウインドウ"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.Location = New System.Drawing.Point(4, 30)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(266, 152)
        Me.txtMessage.TabIndex = 0
        Me.txtMessage.TabStop = False
        '
        'cmdLoadScen
        '
        Me.cmdLoadScen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLoadScen.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold)
        Me.cmdLoadScen.Location = New System.Drawing.Point(1166, 38)
        Me.cmdLoadScen.Name = "cmdLoadScen"
        Me.cmdLoadScen.Size = New System.Drawing.Size(19, 17)
        Me.cmdLoadScen.TabIndex = 1
        Me.cmdLoadScen.TabStop = False
        Me.cmdLoadScen.Text = "DB読込"
        Me.cmdLoadScen.UseVisualStyleBackColor = True
        Me.cmdLoadScen.Visible = False
        '
        'txtSCEN_NO
        '
        Me.txtSCEN_NO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSCEN_NO.Location = New System.Drawing.Point(1166, 38)
        Me.txtSCEN_NO.MaxLength = 100
        Me.txtSCEN_NO.Name = "txtSCEN_NO"
        Me.txtSCEN_NO.Size = New System.Drawing.Size(19, 22)
        Me.txtSCEN_NO.TabIndex = 0
        Me.txtSCEN_NO.TabStop = False
        Me.txtSCEN_NO.Visible = False
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.Color.LightBlue
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(1166, 38)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 17)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "シナリオ番号"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label20.Visible = False
        '
        'cmdSaveScen
        '
        Me.cmdSaveScen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveScen.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSaveScen.Location = New System.Drawing.Point(1166, 38)
        Me.cmdSaveScen.Name = "cmdSaveScen"
        Me.cmdSaveScen.Size = New System.Drawing.Size(19, 17)
        Me.cmdSaveScen.TabIndex = 1
        Me.cmdSaveScen.TabStop = False
        Me.cmdSaveScen.Text = "DB登録"
        Me.cmdSaveScen.UseVisualStyleBackColor = True
        Me.cmdSaveScen.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'cmdSaveToText
        '
        Me.cmdSaveToText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveToText.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSaveToText.Location = New System.Drawing.Point(991, 2)
        Me.cmdSaveToText.Name = "cmdSaveToText"
        Me.cmdSaveToText.Size = New System.Drawing.Size(190, 34)
        Me.cmdSaveToText.TabIndex = 2
        Me.cmdSaveToText.TabStop = False
        Me.cmdSaveToText.Text = "シナリオを保存する"
        Me.cmdSaveToText.UseVisualStyleBackColor = True
        '
        'cmdLoadByText
        '
        Me.cmdLoadByText.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdLoadByText.Location = New System.Drawing.Point(1, 2)
        Me.cmdLoadByText.Name = "cmdLoadByText"
        Me.cmdLoadByText.Size = New System.Drawing.Size(190, 34)
        Me.cmdLoadByText.TabIndex = 3
        Me.cmdLoadByText.TabStop = False
        Me.cmdLoadByText.Text = "シナリオを読み込む"
        Me.cmdLoadByText.UseVisualStyleBackColor = True
        '
        'cmdExecTest
        '
        Me.cmdExecTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExecTest.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdExecTest.Location = New System.Drawing.Point(800, 2)
        Me.cmdExecTest.Name = "cmdExecTest"
        Me.cmdExecTest.Size = New System.Drawing.Size(190, 34)
        Me.cmdExecTest.TabIndex = 4
        Me.cmdExecTest.TabStop = False
        Me.cmdExecTest.Text = "シナリオ動作確認"
        Me.cmdExecTest.UseVisualStyleBackColor = True
        '
        'pnlLoading
        '
        Me.pnlLoading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlLoading.Controls.Add(Me.GroupBox2)
        Me.pnlLoading.Location = New System.Drawing.Point(449, 207)
        Me.pnlLoading.Name = "pnlLoading"
        Me.pnlLoading.Size = New System.Drawing.Size(316, 92)
        Me.pnlLoading.TabIndex = 40
        Me.pnlLoading.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Location = New System.Drawing.Point(5, -3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(305, 91)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label27
        '
        Me.Label27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(291, 34)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "シナリオデータを読み込んでいます..."
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(77, 46)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(139, 34)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "しばらくお待ち下さい。"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(3, 757)
        Me.lblStatus.MaxLength = 30
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.ReadOnly = True
        Me.lblStatus.Size = New System.Drawing.Size(1178, 26)
        Me.lblStatus.TabIndex = 41
        '
        'cmdClearScenario
        '
        Me.cmdClearScenario.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClearScenario.Location = New System.Drawing.Point(191, 2)
        Me.cmdClearScenario.Name = "cmdClearScenario"
        Me.cmdClearScenario.Size = New System.Drawing.Size(190, 34)
        Me.cmdClearScenario.TabIndex = 42
        Me.cmdClearScenario.TabStop = False
        Me.cmdClearScenario.Text = "内容クリア"
        Me.cmdClearScenario.UseVisualStyleBackColor = True
        '
        'ObnoNo
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1186, 782)
        Me.Controls.Add(Me.cmdClearScenario)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pnlLoading)
        Me.Controls.Add(Me.cmdExecTest)
        Me.Controls.Add(Me.cmdLoadByText)
        Me.Controls.Add(Me.cmdSaveToText)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.cmdSaveScen)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtSCEN_NO)
        Me.Controls.Add(Me.cmdLoadScen)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ObnoNo"
        Me.Text = "戦乱地図探題 シナリオエディター"
        CType(Me.numLat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLng, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.numTeam3_Troops, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTeam2_Troops, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTeam1_Troops, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStartZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStartLat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStartLng, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numLng_back, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLat_back, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWebBrowser.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvCurrentMarker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoading.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents pnlWebBrowser As System.Windows.Forms.Panel
    Friend WithEvents txtAddr As System.Windows.Forms.TextBox
    Friend WithEvents txtUnit As System.Windows.Forms.TextBox
    Friend WithEvents chkLatLngOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents clmTeamName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmTeamNo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmDirection2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdLineInsert As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents cmdDown As System.Windows.Forms.Button
    Friend WithEvents cmdCopyMapToStart As System.Windows.Forms.Button
    Friend WithEvents cmdInsert As System.Windows.Forms.Button
    Friend WithEvents cmdZoomUp As System.Windows.Forms.Button
    Friend WithEvents cmdZoomOut As System.Windows.Forms.Button
    Friend WithEvents cmdResetMap As System.Windows.Forms.Button
    Friend WithEvents cmdSaveToText As System.Windows.Forms.Button
    Friend WithEvents cmdLoadByText As System.Windows.Forms.Button
    Friend WithEvents cmdExecTest As System.Windows.Forms.Button
    Friend WithEvents cmdClearScenario As System.Windows.Forms.Button
    Friend WithEvents cmdLoadScen As System.Windows.Forms.Button
    Friend WithEvents cmdSaveScen As System.Windows.Forms.Button
End Class

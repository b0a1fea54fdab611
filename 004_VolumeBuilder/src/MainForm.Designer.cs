namespace VolumeBuilder {
    partial class MainForm {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose( bool disposing ) {
            if ( disposing && ( components != null ) ) {
                components.Dispose();
            }
            base.Dispose( disposing );
        }

        private void InitializeComponent()
        {
            System.Windows.Forms.TableLayoutPanel m_SplitMain;
            System.Windows.Forms.GroupBox m_CamerasGroup;
            System.Windows.Forms.GroupBox m_SettingsGroup;
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.m_SplitLeft = new System.Windows.Forms.TableLayoutPanel();
            this.m_CameraProperties = new System.Windows.Forms.PropertyGrid();
            this.btnAdd = new DevComponents.DotNetBar.ButtonX();
            this.btnRemove = new DevComponents.DotNetBar.ButtonX();
            this.m_CamerasGrid = new System.Windows.Forms.DataGridView();
            this.colIndex = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colType = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.m_sliderFOVDistance = new DevComponents.DotNetBar.Controls.Slider();
            this.label6 = new System.Windows.Forms.Label();
            this.cbSceneFile = new System.Windows.Forms.ComboBox();
            this.m_cbShowVolume = new System.Windows.Forms.CheckBox();
            this.m_udNumCameras = new System.Windows.Forms.NumericUpDown();
            this.m_cbShowCoverage = new System.Windows.Forms.CheckBox();
            this.m_cbShowFOV = new System.Windows.Forms.CheckBox();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.label1 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.m_MaxX = new DevComponents.Editors.DoubleInput();
            this.label3 = new System.Windows.Forms.Label();
            this.m_MaxY = new DevComponents.Editors.DoubleInput();
            this.m_MinZ = new DevComponents.Editors.DoubleInput();
            this.m_MaxZ = new DevComponents.Editors.DoubleInput();
            this.m_MinY = new DevComponents.Editors.DoubleInput();
            this.m_MinX = new DevComponents.Editors.DoubleInput();
            this.m_3dView = new VolumeBuilder.DataView3d();
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.fileToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuNewConfig = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuOpenConfig = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuSaveConfig = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuSaveConfigAs = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.mnuImportSetup = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuExportSetup = new System.Windows.Forms.ToolStripMenuItem();
            this.toolsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuTranslateCamera = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuRotateCamera = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuCloseGizmos = new System.Windows.Forms.ToolStripMenuItem();
            this.m_OpenConfigDialog = new System.Windows.Forms.OpenFileDialog();
            this.m_ImportCalDialog = new System.Windows.Forms.OpenFileDialog();
            this.m_SaveConfigDialog = new System.Windows.Forms.SaveFileDialog();
            this.m_ExportCalDialog = new System.Windows.Forms.SaveFileDialog();
            m_SplitMain = new System.Windows.Forms.TableLayoutPanel();
            m_CamerasGroup = new System.Windows.Forms.GroupBox();
            m_SettingsGroup = new System.Windows.Forms.GroupBox();
            m_SplitMain.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.m_SplitLeft.SuspendLayout();
            m_CamerasGroup.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.m_CamerasGrid)).BeginInit();
            m_SettingsGroup.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.m_udNumCameras)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.m_MaxX)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_MaxY)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_MinZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_MaxZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_MinY)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_MinX)).BeginInit();
            this.menuStrip1.SuspendLayout();
            this.SuspendLayout();
            // 
            // m_SplitMain
            // 
            m_SplitMain.ColumnCount = 2;
            m_SplitMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            m_SplitMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            m_SplitMain.Controls.Add(this.splitContainer1, 1, 0);
            m_SplitMain.Dock = System.Windows.Forms.DockStyle.Fill;
            m_SplitMain.Location = new System.Drawing.Point(0, 24);
            m_SplitMain.Name = "m_SplitMain";
            m_SplitMain.RowCount = 1;
            m_SplitMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            m_SplitMain.Size = new System.Drawing.Size(751, 709);
            m_SplitMain.TabIndex = 0;
            // 
            // splitContainer1
            // 
            this.splitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.Location = new System.Drawing.Point(3, 3);
            this.splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.m_SplitLeft);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.m_3dView);
            this.splitContainer1.Size = new System.Drawing.Size(745, 703);
            this.splitContainer1.SplitterDistance = 247;
            this.splitContainer1.TabIndex = 0;
            // 
            // m_SplitLeft
            // 
            this.m_SplitLeft.ColumnCount = 1;
            this.m_SplitLeft.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.m_SplitLeft.Controls.Add(m_CamerasGroup, 0, 0);
            this.m_SplitLeft.Controls.Add(m_SettingsGroup, 0, 1);
            this.m_SplitLeft.Controls.Add(this.groupBox1, 0, 2);
            this.m_SplitLeft.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_SplitLeft.Location = new System.Drawing.Point(0, 0);
            this.m_SplitLeft.Margin = new System.Windows.Forms.Padding(0);
            this.m_SplitLeft.Name = "m_SplitLeft";
            this.m_SplitLeft.RowCount = 3;
            this.m_SplitLeft.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.m_SplitLeft.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.m_SplitLeft.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.m_SplitLeft.Size = new System.Drawing.Size(243, 699);
            this.m_SplitLeft.TabIndex = 1;
            // 
            // m_CamerasGroup
            // 
            m_CamerasGroup.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            m_CamerasGroup.Controls.Add(this.m_CameraProperties);
            m_CamerasGroup.Controls.Add(this.btnAdd);
            m_CamerasGroup.Controls.Add(this.btnRemove);
            m_CamerasGroup.Controls.Add(this.m_CamerasGrid);
            m_CamerasGroup.Location = new System.Drawing.Point(3, 3);
            m_CamerasGroup.Name = "m_CamerasGroup";
            m_CamerasGroup.Size = new System.Drawing.Size(237, 463);
            m_CamerasGroup.TabIndex = 0;
            m_CamerasGroup.TabStop = false;
            m_CamerasGroup.Text = "Cameras";
            // 
            // m_CameraProperties
            // 
            this.m_CameraProperties.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.m_CameraProperties.HelpVisible = false;
            this.m_CameraProperties.Location = new System.Drawing.Point(6, 287);
            this.m_CameraProperties.Name = "m_CameraProperties";
            this.m_CameraProperties.PropertySort = System.Windows.Forms.PropertySort.NoSort;
            this.m_CameraProperties.Size = new System.Drawing.Size(225, 170);
            this.m_CameraProperties.TabIndex = 4;
            this.m_CameraProperties.ToolbarVisible = false;
            this.m_CameraProperties.PropertyValueChanged += new System.Windows.Forms.PropertyValueChangedEventHandler(this.m_CameraProperties_PropertyValueChanged);
            this.m_CameraProperties.SelectedGridItemChanged += new System.Windows.Forms.SelectedGridItemChangedEventHandler(this.m_CameraProperties_SelectedGridItemChanged);
            // 
            // btnAdd
            // 
            this.btnAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnAdd.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.btnAdd.Image = global::VolumeBuilder.Properties.Resources.SB_New;
            this.btnAdd.Location = new System.Drawing.Point(190, 22);
            this.btnAdd.Name = "btnAdd";
            this.btnAdd.Size = new System.Drawing.Size(16, 16);
            this.btnAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnAdd.TabIndex = 3;
            this.btnAdd.Click += new System.EventHandler(this.btnAdd_Click);
            // 
            // btnRemove
            // 
            this.btnRemove.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnRemove.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnRemove.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.btnRemove.Image = global::VolumeBuilder.Properties.Resources.SB_Remove;
            this.btnRemove.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right;
            this.btnRemove.Location = new System.Drawing.Point(212, 22);
            this.btnRemove.Name = "btnRemove";
            this.btnRemove.Size = new System.Drawing.Size(16, 16);
            this.btnRemove.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnRemove.TabIndex = 2;
            this.btnRemove.Click += new System.EventHandler(this.btnRemove_Click);
            // 
            // m_CamerasGrid
            // 
            this.m_CamerasGrid.AllowUserToAddRows = false;
            this.m_CamerasGrid.AllowUserToDeleteRows = false;
            this.m_CamerasGrid.AllowUserToResizeColumns = false;
            this.m_CamerasGrid.AllowUserToResizeRows = false;
            this.m_CamerasGrid.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.m_CamerasGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.m_CamerasGrid.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.colIndex,
            this.colType});
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window;
            dataGridViewCellStyle1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.m_CamerasGrid.DefaultCellStyle = dataGridViewCellStyle1;
            this.m_CamerasGrid.GridColor = System.Drawing.Color.FromArgb(((int)(((byte)(208)))), ((int)(((byte)(215)))), ((int)(((byte)(229)))));
            this.m_CamerasGrid.Location = new System.Drawing.Point(6, 19);
            this.m_CamerasGrid.Name = "m_CamerasGrid";
            this.m_CamerasGrid.RowHeadersVisible = false;
            this.m_CamerasGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.m_CamerasGrid.Size = new System.Drawing.Size(225, 262);
            this.m_CamerasGrid.TabIndex = 1;
            this.m_CamerasGrid.SelectionChanged += new System.EventHandler(this.m_CamerasGrid_SelectionChanged);
            // 
            // colIndex
            // 
            this.colIndex.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.colIndex.DataPropertyName = "OneBasedIndex";
            this.colIndex.HeaderText = "Index";
            this.colIndex.Name = "colIndex";
            this.colIndex.ReadOnly = true;
            this.colIndex.Width = 58;
            // 
            // colType
            // 
            this.colType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.colType.DataPropertyName = "Type";
            this.colType.HeaderText = "Type";
            this.colType.Name = "colType";
            this.colType.ReadOnly = true;
            // 
            // m_SettingsGroup
            // 
            m_SettingsGroup.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            m_SettingsGroup.Controls.Add(this.m_sliderFOVDistance);
            m_SettingsGroup.Controls.Add(this.label6);
            m_SettingsGroup.Controls.Add(this.cbSceneFile);
            m_SettingsGroup.Controls.Add(this.m_cbShowVolume);
            m_SettingsGroup.Controls.Add(this.m_udNumCameras);
            m_SettingsGroup.Controls.Add(this.m_cbShowCoverage);
            m_SettingsGroup.Controls.Add(this.m_cbShowFOV);
            m_SettingsGroup.Location = new System.Drawing.Point(3, 472);
            m_SettingsGroup.Name = "m_SettingsGroup";
            m_SettingsGroup.Size = new System.Drawing.Size(237, 116);
            m_SettingsGroup.TabIndex = 1;
            m_SettingsGroup.TabStop = false;
            m_SettingsGroup.Text = "Settings";
            // 
            // m_sliderFOVDistance
            // 
            this.m_sliderFOVDistance.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.m_sliderFOVDistance.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.m_sliderFOVDistance.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Right;
            this.m_sliderFOVDistance.LabelWidth = 1;
            this.m_sliderFOVDistance.Location = new System.Drawing.Point(129, 19);
            this.m_sliderFOVDistance.Maximum = 100000;
            this.m_sliderFOVDistance.Minimum = 500;
            this.m_sliderFOVDistance.Name = "m_sliderFOVDistance";
            this.m_sliderFOVDistance.Size = new System.Drawing.Size(93, 16);
            this.m_sliderFOVDistance.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.m_sliderFOVDistance.TabIndex = 5;
            this.m_sliderFOVDistance.Value = 2000;
            this.m_sliderFOVDistance.ValueChanged += new System.EventHandler(this.m_sliderFOVDistance_ValueChanged);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(6, 92);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(60, 13);
            this.label6.TabIndex = 1;
            this.label6.Text = "Scene File:";
            // 
            // cbSceneFile
            // 
            this.cbSceneFile.FormattingEnabled = true;
            this.cbSceneFile.Location = new System.Drawing.Point(72, 88);
            this.cbSceneFile.Name = "cbSceneFile";
            this.cbSceneFile.Size = new System.Drawing.Size(150, 21);
            this.cbSceneFile.TabIndex = 1;
            this.cbSceneFile.DropDown += new System.EventHandler(this.cbSceneFile_DropDown);
            this.cbSceneFile.DropDownClosed += new System.EventHandler(this.cbSceneFile_DropDownClosed);
            // 
            // m_cbShowVolume
            // 
            this.m_cbShowVolume.AutoSize = true;
            this.m_cbShowVolume.Location = new System.Drawing.Point(9, 65);
            this.m_cbShowVolume.Name = "m_cbShowVolume";
            this.m_cbShowVolume.Size = new System.Drawing.Size(91, 17);
            this.m_cbShowVolume.TabIndex = 4;
            this.m_cbShowVolume.Text = "Show Volume";
            this.m_cbShowVolume.UseVisualStyleBackColor = true;
            this.m_cbShowVolume.CheckedChanged += new System.EventHandler(this.m_cbShowVolume_CheckedChanged);
            // 
            // m_udNumCameras
            // 
            this.m_udNumCameras.Location = new System.Drawing.Point(129, 41);
            this.m_udNumCameras.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.m_udNumCameras.Name = "m_udNumCameras";
            this.m_udNumCameras.Size = new System.Drawing.Size(68, 20);
            this.m_udNumCameras.TabIndex = 2;
            this.m_udNumCameras.Value = new decimal(new int[] {
            3,
            0,
            0,
            0});
            this.m_udNumCameras.ValueChanged += new System.EventHandler(this.m_udNumCameras_ValueChanged);
            // 
            // m_cbShowCoverage
            // 
            this.m_cbShowCoverage.AutoSize = true;
            this.m_cbShowCoverage.Location = new System.Drawing.Point(9, 42);
            this.m_cbShowCoverage.Name = "m_cbShowCoverage";
            this.m_cbShowCoverage.Size = new System.Drawing.Size(102, 17);
            this.m_cbShowCoverage.TabIndex = 1;
            this.m_cbShowCoverage.Text = "Show Coverage";
            this.m_cbShowCoverage.UseVisualStyleBackColor = true;
            this.m_cbShowCoverage.CheckedChanged += new System.EventHandler(this.m_cbShowCoverage_CheckedChanged);
            // 
            // m_cbShowFOV
            // 
            this.m_cbShowFOV.AutoSize = true;
            this.m_cbShowFOV.Location = new System.Drawing.Point(9, 19);
            this.m_cbShowFOV.Name = "m_cbShowFOV";
            this.m_cbShowFOV.Size = new System.Drawing.Size(116, 17);
            this.m_cbShowFOV.TabIndex = 0;
            this.m_cbShowFOV.Text = "Show Camera FOV";
            this.m_cbShowFOV.UseVisualStyleBackColor = true;
            this.m_cbShowFOV.CheckedChanged += new System.EventHandler(this.m_cbShowFOV_CheckedChanged);
            // 
            // groupBox1
            // 
            this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox1.Controls.Add(this.tableLayoutPanel1);
            this.groupBox1.Location = new System.Drawing.Point(3, 594);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(237, 102);
            this.groupBox1.TabIndex = 2;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Volume Dimensions";
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Top;
            this.tableLayoutPanel1.ColumnCount = 3;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel1.Controls.Add(this.label1, 2, 0);
            this.tableLayoutPanel1.Controls.Add(this.label5, 0, 3);
            this.tableLayoutPanel1.Controls.Add(this.label2, 1, 0);
            this.tableLayoutPanel1.Controls.Add(this.label4, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.m_MaxX, 2, 1);
            this.tableLayoutPanel1.Controls.Add(this.label3, 0, 1);
            this.tableLayoutPanel1.Controls.Add(this.m_MaxY, 2, 2);
            this.tableLayoutPanel1.Controls.Add(this.m_MinZ, 1, 3);
            this.tableLayoutPanel1.Controls.Add(this.m_MaxZ, 2, 3);
            this.tableLayoutPanel1.Controls.Add(this.m_MinY, 1, 2);
            this.tableLayoutPanel1.Controls.Add(this.m_MinX, 1, 1);
            this.tableLayoutPanel1.Location = new System.Drawing.Point(8, 21);
            this.tableLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 4;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tableLayoutPanel1.Size = new System.Drawing.Size(221, 71);
            this.tableLayoutPanel1.TabIndex = 11;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.label1.Location = new System.Drawing.Point(117, 0);
            this.label1.Margin = new System.Windows.Forms.Padding(0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(104, 13);
            this.label1.TabIndex = 6;
            this.label1.Text = "max";
            this.label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Dock = System.Windows.Forms.DockStyle.Fill;
            this.label5.Location = new System.Drawing.Point(0, 53);
            this.label5.Margin = new System.Windows.Forms.Padding(0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(14, 20);
            this.label5.TabIndex = 10;
            this.label5.Text = "Z";
            this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.label2.Location = new System.Drawing.Point(14, 0);
            this.label2.Margin = new System.Windows.Forms.Padding(0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(103, 13);
            this.label2.TabIndex = 7;
            this.label2.Text = "min";
            this.label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.label4.Location = new System.Drawing.Point(0, 33);
            this.label4.Margin = new System.Windows.Forms.Padding(0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(14, 20);
            this.label4.TabIndex = 9;
            this.label4.Text = "Y";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // m_MaxX
            // 
            this.m_MaxX.BackgroundStyle.Class = "DateTimeInputBackground";
            this.m_MaxX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.m_MaxX.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.m_MaxX.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_MaxX.Increment = 1D;
            this.m_MaxX.Location = new System.Drawing.Point(117, 13);
            this.m_MaxX.Margin = new System.Windows.Forms.Padding(0);
            this.m_MaxX.Name = "m_MaxX";
            this.m_MaxX.Size = new System.Drawing.Size(104, 20);
            this.m_MaxX.TabIndex = 4;
            this.m_MaxX.Value = 5000D;
            this.m_MaxX.ValueChanged += new System.EventHandler(this.m_MinMax_ValueChanged);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.label3.Location = new System.Drawing.Point(0, 13);
            this.label3.Margin = new System.Windows.Forms.Padding(0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(14, 20);
            this.label3.TabIndex = 8;
            this.label3.Text = "X";
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // m_MaxY
            // 
            this.m_MaxY.BackgroundStyle.Class = "DateTimeInputBackground";
            this.m_MaxY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.m_MaxY.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.m_MaxY.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_MaxY.Increment = 1D;
            this.m_MaxY.Location = new System.Drawing.Point(117, 33);
            this.m_MaxY.Margin = new System.Windows.Forms.Padding(0);
            this.m_MaxY.Name = "m_MaxY";
            this.m_MaxY.Size = new System.Drawing.Size(104, 20);
            this.m_MaxY.TabIndex = 3;
            this.m_MaxY.Value = 5000D;
            this.m_MaxY.ValueChanged += new System.EventHandler(this.m_MinMax_ValueChanged);
            // 
            // m_MinZ
            // 
            this.m_MinZ.AllowEmptyState = false;
            this.m_MinZ.BackgroundStyle.Class = "DateTimeInputBackground";
            this.m_MinZ.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.m_MinZ.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.m_MinZ.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_MinZ.Increment = 1D;
            this.m_MinZ.Location = new System.Drawing.Point(14, 53);
            this.m_MinZ.Margin = new System.Windows.Forms.Padding(0);
            this.m_MinZ.Name = "m_MinZ";
            this.m_MinZ.Size = new System.Drawing.Size(103, 20);
            this.m_MinZ.TabIndex = 2;
            this.m_MinZ.ValueChanged += new System.EventHandler(this.m_MinMax_ValueChanged);
            // 
            // m_MaxZ
            // 
            this.m_MaxZ.BackgroundStyle.Class = "DateTimeInputBackground";
            this.m_MaxZ.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.m_MaxZ.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.m_MaxZ.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_MaxZ.Increment = 1D;
            this.m_MaxZ.Location = new System.Drawing.Point(117, 53);
            this.m_MaxZ.Margin = new System.Windows.Forms.Padding(0);
            this.m_MaxZ.Name = "m_MaxZ";
            this.m_MaxZ.Size = new System.Drawing.Size(104, 20);
            this.m_MaxZ.TabIndex = 5;
            this.m_MaxZ.Value = 10000D;
            this.m_MaxZ.ValueChanged += new System.EventHandler(this.m_MinMax_ValueChanged);
            // 
            // m_MinY
            // 
            this.m_MinY.BackgroundStyle.Class = "DateTimeInputBackground";
            this.m_MinY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.m_MinY.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.m_MinY.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_MinY.Increment = 1D;
            this.m_MinY.Location = new System.Drawing.Point(14, 33);
            this.m_MinY.Margin = new System.Windows.Forms.Padding(0);
            this.m_MinY.Name = "m_MinY";
            this.m_MinY.Size = new System.Drawing.Size(103, 20);
            this.m_MinY.TabIndex = 0;
            this.m_MinY.Value = -5000D;
            this.m_MinY.ValueChanged += new System.EventHandler(this.m_MinMax_ValueChanged);
            // 
            // m_MinX
            // 
            this.m_MinX.BackgroundStyle.Class = "DateTimeInputBackground";
            this.m_MinX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.m_MinX.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.m_MinX.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_MinX.Increment = 1D;
            this.m_MinX.Location = new System.Drawing.Point(14, 13);
            this.m_MinX.Margin = new System.Windows.Forms.Padding(0);
            this.m_MinX.Name = "m_MinX";
            this.m_MinX.Size = new System.Drawing.Size(103, 20);
            this.m_MinX.TabIndex = 1;
            this.m_MinX.Value = -5000D;
            this.m_MinX.ValueChanged += new System.EventHandler(this.m_MinMax_ValueChanged);
            // 
            // m_3dView
            // 
            this.m_3dView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.m_3dView.Location = new System.Drawing.Point(0, 0);
            this.m_3dView.Name = "m_3dView";
            this.m_3dView.Size = new System.Drawing.Size(490, 699);
            this.m_3dView.TabIndex = 0;
            // 
            // menuStrip1
            // 
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.fileToolStripMenuItem,
            this.toolsToolStripMenuItem});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Size = new System.Drawing.Size(751, 24);
            this.menuStrip1.TabIndex = 1;
            this.menuStrip1.Text = "menuStrip1";
            // 
            // fileToolStripMenuItem
            // 
            this.fileToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuNewConfig,
            this.mnuOpenConfig,
            this.mnuSaveConfig,
            this.mnuSaveConfigAs,
            this.toolStripSeparator1,
            this.mnuImportSetup,
            this.mnuExportSetup});
            this.fileToolStripMenuItem.Name = "fileToolStripMenuItem";
            this.fileToolStripMenuItem.Size = new System.Drawing.Size(37, 20);
            this.fileToolStripMenuItem.Text = "File";
            // 
            // mnuNewConfig
            // 
            this.mnuNewConfig.Name = "mnuNewConfig";
            this.mnuNewConfig.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.N)));
            this.mnuNewConfig.Size = new System.Drawing.Size(242, 22);
            this.mnuNewConfig.Text = "New Configuration";
            this.mnuNewConfig.Click += new System.EventHandler(this.mnuNewConfig_Click);
            // 
            // mnuOpenConfig
            // 
            this.mnuOpenConfig.Name = "mnuOpenConfig";
            this.mnuOpenConfig.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.O)));
            this.mnuOpenConfig.Size = new System.Drawing.Size(242, 22);
            this.mnuOpenConfig.Text = "Open Configuration...";
            this.mnuOpenConfig.Click += new System.EventHandler(this.mnuOpenConfig_Click);
            // 
            // mnuSaveConfig
            // 
            this.mnuSaveConfig.Name = "mnuSaveConfig";
            this.mnuSaveConfig.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.S)));
            this.mnuSaveConfig.Size = new System.Drawing.Size(242, 22);
            this.mnuSaveConfig.Text = "Save Configuration";
            this.mnuSaveConfig.Click += new System.EventHandler(this.mnuSaveConfig_Click);
            // 
            // mnuSaveConfigAs
            // 
            this.mnuSaveConfigAs.Name = "mnuSaveConfigAs";
            this.mnuSaveConfigAs.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.A)));
            this.mnuSaveConfigAs.Size = new System.Drawing.Size(242, 22);
            this.mnuSaveConfigAs.Text = "Save Configuration As...";
            this.mnuSaveConfigAs.Click += new System.EventHandler(this.mnuSaveConfigAs_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(239, 6);
            this.toolStripSeparator1.Visible = false;
            // 
            // mnuImportSetup
            // 
            this.mnuImportSetup.Name = "mnuImportSetup";
            this.mnuImportSetup.Size = new System.Drawing.Size(242, 22);
            this.mnuImportSetup.Text = "Import Cortex Setup File...";
            this.mnuImportSetup.Click += new System.EventHandler(this.mnuImportSetup_Click);
            // 
            // mnuExportSetup
            // 
            this.mnuExportSetup.Name = "mnuExportSetup";
            this.mnuExportSetup.Size = new System.Drawing.Size(242, 22);
            this.mnuExportSetup.Text = "Export Cortex Setup File...";
            this.mnuExportSetup.Visible = false;
            this.mnuExportSetup.Click += new System.EventHandler(this.mnuExportSetup_Click);
            // 
            // toolsToolStripMenuItem
            // 
            this.toolsToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuTranslateCamera,
            this.mnuRotateCamera,
            this.mnuCloseGizmos});
            this.toolsToolStripMenuItem.Name = "toolsToolStripMenuItem";
            this.toolsToolStripMenuItem.Size = new System.Drawing.Size(48, 20);
            this.toolsToolStripMenuItem.Text = "Tools";
            // 
            // mnuTranslateCamera
            // 
            this.mnuTranslateCamera.Name = "mnuTranslateCamera";
            this.mnuTranslateCamera.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.T)));
            this.mnuTranslateCamera.Size = new System.Drawing.Size(207, 22);
            this.mnuTranslateCamera.Text = "Translate Camera";
            this.mnuTranslateCamera.Click += new System.EventHandler(this.mnuMoveCamera_Click);
            // 
            // mnuRotateCamera
            // 
            this.mnuRotateCamera.Name = "mnuRotateCamera";
            this.mnuRotateCamera.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.R)));
            this.mnuRotateCamera.Size = new System.Drawing.Size(207, 22);
            this.mnuRotateCamera.Text = "Rotate Camera";
            this.mnuRotateCamera.Click += new System.EventHandler(this.mnuRotateCamera_Click);
            // 
            // mnuCloseGizmos
            // 
            this.mnuCloseGizmos.Name = "mnuCloseGizmos";
            this.mnuCloseGizmos.Size = new System.Drawing.Size(207, 22);
            this.mnuCloseGizmos.Text = "Deselect Current Tool";
            this.mnuCloseGizmos.Click += new System.EventHandler(this.mnuCloseGizmos_Click);
            // 
            // m_OpenConfigDialog
            // 
            this.m_OpenConfigDialog.DefaultExt = "*.mvb";
            this.m_OpenConfigDialog.Filter = "MAC Volume Builder Files|*.mvb";
            // 
            // m_ImportCalDialog
            // 
            this.m_ImportCalDialog.DefaultExt = "*.cal";
            this.m_ImportCalDialog.Filter = "Cortex Setup File|*.cal";
            // 
            // m_SaveConfigDialog
            // 
            this.m_SaveConfigDialog.DefaultExt = "*.mvb";
            this.m_SaveConfigDialog.Filter = "MAC Volume Builder Files|*.mvb";
            // 
            // m_ExportCalDialog
            // 
            this.m_ExportCalDialog.DefaultExt = "*.cal";
            this.m_ExportCalDialog.Filter = "Cortex Setup File|*.cal";
            // 
            // MainForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(751, 733);
            this.Controls.Add(m_SplitMain);
            this.Controls.Add(this.menuStrip1);
            this.KeyPreview = true;
            this.MainMenuStrip = this.menuStrip1;
            this.Name = "MainForm";
            this.Text = "Form1";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.MainForm_FormClosing);
            this.Load += new System.EventHandler(this.MainForm_Load);
            this.KeyUp += new System.Windows.Forms.KeyEventHandler(this.MainForm_KeyUp);
            m_SplitMain.ResumeLayout(false);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            this.m_SplitLeft.ResumeLayout(false);
            m_CamerasGroup.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.m_CamerasGrid)).EndInit();
            m_SettingsGroup.ResumeLayout(false);
            m_SettingsGroup.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.m_udNumCameras)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.m_MaxX)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_MaxY)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_MinZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_MaxZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_MinY)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_MinX)).EndInit();
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.TableLayoutPanel m_SplitLeft;
        private System.Windows.Forms.PropertyGrid m_CameraProperties;
        private DevComponents.DotNetBar.ButtonX btnAdd;
        private DevComponents.DotNetBar.ButtonX btnRemove;
        private System.Windows.Forms.DataGridView m_CamerasGrid;
        private System.Windows.Forms.DataGridViewTextBoxColumn colIndex;
        private System.Windows.Forms.DataGridViewTextBoxColumn colType;
        private System.Windows.Forms.CheckBox m_cbShowCoverage;
        private System.Windows.Forms.CheckBox m_cbShowFOV;
        private System.Windows.Forms.NumericUpDown m_udNumCameras;
        private System.Windows.Forms.MenuStrip menuStrip1;
        private System.Windows.Forms.ToolStripMenuItem fileToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem mnuNewConfig;
        private System.Windows.Forms.ToolStripMenuItem mnuOpenConfig;
        private System.Windows.Forms.ToolStripMenuItem mnuSaveConfig;
        private System.Windows.Forms.ToolStripMenuItem mnuSaveConfigAs;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripMenuItem mnuImportSetup;
        private System.Windows.Forms.ToolStripMenuItem mnuExportSetup;
        private System.Windows.Forms.ToolStripMenuItem toolsToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem mnuTranslateCamera;
        private System.Windows.Forms.ToolStripMenuItem mnuRotateCamera;
        private System.Windows.Forms.ToolStripMenuItem mnuCloseGizmos;
        private System.Windows.Forms.OpenFileDialog m_OpenConfigDialog;
        private System.Windows.Forms.OpenFileDialog m_ImportCalDialog;
        private System.Windows.Forms.SaveFileDialog m_SaveConfigDialog;
        private System.Windows.Forms.SaveFileDialog m_ExportCalDialog;
        private System.Windows.Forms.CheckBox m_cbShowVolume;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label1;
        private DevComponents.Editors.DoubleInput m_MaxZ;
        private DevComponents.Editors.DoubleInput m_MaxX;
        private DevComponents.Editors.DoubleInput m_MaxY;
        private DevComponents.Editors.DoubleInput m_MinZ;
        private DevComponents.Editors.DoubleInput m_MinX;
        private DevComponents.Editors.DoubleInput m_MinY;
        private System.Windows.Forms.SplitContainer splitContainer1;
        private VolumeBuilder.DataView3d m_3dView;
        private System.Windows.Forms.ComboBox cbSceneFile;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private DevComponents.DotNetBar.Controls.Slider m_sliderFOVDistance;
    }
}

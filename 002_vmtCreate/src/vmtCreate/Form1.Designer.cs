namespace vmtCreate
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public partial class Form1 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.FolderBrowserDialog materialSrcFolder;
		private System.Windows.Forms.FolderBrowserDialog blendedOutputFolder;
		private System.Windows.Forms.OpenFileDialog file1;
		private System.Windows.Forms.OpenFileDialog file2;
		private System.Windows.Forms.OpenFileDialog file3;
		private System.Windows.Forms.OpenFileDialog file4;
		private System.Windows.Forms.OpenFileDialog file5;
		private System.Windows.Forms.OpenFileDialog file6;
		private System.Windows.Forms.OpenFileDialog file7;
		private System.Windows.Forms.OpenFileDialog file8;
		private System.Windows.Forms.OpenFileDialog file9;
		private System.Windows.Forms.OpenFileDialog file10;
		private System.Windows.Forms.OpenFileDialog baseTexture;
		private System.Windows.Forms.OpenFileDialog baseTexture2;
		private System.Windows.Forms.GroupBox groupBox9;
		private System.Windows.Forms.CheckBox noPauseCheckBox;
		private System.Windows.Forms.GroupBox groupBox10;
		private System.Windows.Forms.CheckBox nolodCheckBox;
		private string sMaterialSrc = "";
		private string sMaterials = "";
		private string compileDir = "";
		private int requiredFieldsSet = 0;		
		private System.Windows.Forms.CheckBox nomipCheckBox;
		private System.Windows.Forms.CheckBox clampsCheckBox;
		private System.Windows.Forms.CheckBox clamptCheckBox;
		private System.Windows.Forms.CheckBox skyboxCheckBox;
		private System.Windows.Forms.CheckBox nocompressCheckBox;
		private System.Windows.Forms.CheckBox noniceCheckBox;
		private System.Windows.Forms.CheckBox dxt5CheckBox;
		private System.Windows.Forms.MenuItem menuExit;
		private System.Windows.Forms.MenuItem menuMod;
		private System.Windows.Forms.MenuItem menuEditor;
		private System.Windows.Forms.MenuItem menuAbout;
		private System.Windows.Forms.MenuItem menuDocs;
		private System.Windows.Forms.MenuItem menuValve;
		private System.Windows.Forms.MenuItem menuMainPage;
		private System.Windows.Forms.MenuItem menuMaterials;
		private System.Windows.Forms.GroupBox groupBox11;
		private System.Windows.Forms.CheckBox edOptionCheckBox;
		private System.Windows.Forms.Label label9;
		private System.Windows.Forms.Label label10;
		private System.Windows.Forms.ComboBox surfaceProp2Combo;
		private System.Windows.Forms.ComboBox surfacePropComboBox;
		private object[] templates;

		private System.Windows.Forms.MainMenu mainMenu1;
		private System.Windows.Forms.MenuItem menuItem1;
		private System.Windows.Forms.MenuItem menuItem2;
		private System.Windows.Forms.MenuItem menuItem3;
		private System.Windows.Forms.MenuItem menuItem4;
		private System.Windows.Forms.PictureBox logoBox;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.TabControl tabControl1;
		private System.Windows.Forms.TabPage sOp;
		private System.Windows.Forms.TabPage aOp;
		private System.Windows.Forms.TabPage cOp;
		private System.Windows.Forms.GroupBox groupBox2;
		private System.Windows.Forms.GroupBox groupBox3;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.CheckBox vtfCheckBox;
		private System.Windows.Forms.CheckBox vmtCheckBox;
		private System.Windows.Forms.CheckBox vtfVmtCheckBox;
		private System.Windows.Forms.CheckBox blendedVmtCheckBox;
		private System.Windows.Forms.ComboBox shaderComboBox;
		private System.Windows.Forms.TextBox baseTextureBox;
		private System.Windows.Forms.Button openBaseTexture;
		private System.Windows.Forms.TextBox keywordsBox;
		private System.Windows.Forms.ComboBox param1a;
		private System.Windows.Forms.TextBox param1b;
		private System.Windows.Forms.Button openFile1;
		private System.Windows.Forms.ComboBox param2a;
		private System.Windows.Forms.TextBox param2b;
		private System.Windows.Forms.Button openFile2;
		private System.Windows.Forms.ComboBox param3a;
		private System.Windows.Forms.TextBox param3b;
		private System.Windows.Forms.Button openFile3;
		private System.Windows.Forms.ComboBox param4a;
		private System.Windows.Forms.TextBox param4b;
		private System.Windows.Forms.Button openFile4;
		private System.Windows.Forms.ComboBox param5a;
		private System.Windows.Forms.TextBox param5b;
		private System.Windows.Forms.Button openFile5;
		private System.Windows.Forms.ComboBox param6a;
		private System.Windows.Forms.TextBox param6b;
		private System.Windows.Forms.Button openFile6;
		private System.Windows.Forms.ComboBox param7a;
		private System.Windows.Forms.TextBox param7b;
		private System.Windows.Forms.Button openFile7;
		private System.Windows.Forms.ComboBox param8a;
		private System.Windows.Forms.TextBox param8b;
		private System.Windows.Forms.Button openFile8;
		private System.Windows.Forms.ComboBox param9a;
		private System.Windows.Forms.TextBox param9b;
		private System.Windows.Forms.Button openFile9;
		private System.Windows.Forms.ComboBox param10a;
		private System.Windows.Forms.TextBox param10b;
		private System.Windows.Forms.Button openFile10;
		private System.Windows.Forms.GroupBox groupBox4;
		private System.Windows.Forms.CheckBox additiveCheck;
		private System.Windows.Forms.CheckBox alphaCheck;
		private System.Windows.Forms.CheckBox decalCheck;
		private System.Windows.Forms.CheckBox envMapConCheck;
		private System.Windows.Forms.CheckBox envMapSatCheck;
		private System.Windows.Forms.CheckBox halfLambertCheck;
		private System.Windows.Forms.CheckBox modelCheck;
		private System.Windows.Forms.CheckBox multiPassCheck;
		private System.Windows.Forms.CheckBox noCullCheck;
		private System.Windows.Forms.CheckBox noDecalCheck;
		private System.Windows.Forms.CheckBox noFullCheck;
		private System.Windows.Forms.CheckBox noLodCheck;
		private System.Windows.Forms.CheckBox selfIlumCheck;
		private System.Windows.Forms.CheckBox translucentCheck;
		private System.Windows.Forms.CheckBox vertexAlphaCheck;
		private System.Windows.Forms.CheckBox vertexColorCheck;
		private System.Windows.Forms.GroupBox groupBox5;
		private System.Windows.Forms.ComboBox templateComboBox;
		private System.Windows.Forms.Button templateLoadButton;
		private System.Windows.Forms.GroupBox groupBox6;
		private System.Windows.Forms.Button clearFormButton;
		private System.Windows.Forms.Button goButton;
		private System.Windows.Forms.GroupBox groupBox7;
		private System.Windows.Forms.GroupBox groupBox8;
		private System.Windows.Forms.Label label5;
		private System.Windows.Forms.TextBox baseTexture2Box;
		private System.Windows.Forms.Label label6;
		private System.Windows.Forms.Button openBaseTexture2;
		private System.Windows.Forms.Label label7;
		private System.Windows.Forms.TextBox templateNameBox;
		private System.Windows.Forms.Label label8;
		private System.Windows.Forms.TextBox templateDescriptionBox;
		private System.Windows.Forms.Button TemplateSaveButton;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public Form1()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			this.materialSrcFolder = new System.Windows.Forms.FolderBrowserDialog();
			this.templates = new object[0];
			this.blendedOutputFolder = new System.Windows.Forms.FolderBrowserDialog(); 

		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Form1));
            this.mainMenu1 = new System.Windows.Forms.MainMenu();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuExit = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.menuMod = new System.Windows.Forms.MenuItem();
            this.menuItem3 = new System.Windows.Forms.MenuItem();
            this.menuEditor = new System.Windows.Forms.MenuItem();
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.menuAbout = new System.Windows.Forms.MenuItem();
            this.menuDocs = new System.Windows.Forms.MenuItem();
            this.menuValve = new System.Windows.Forms.MenuItem();
            this.menuMainPage = new System.Windows.Forms.MenuItem();
            this.menuMaterials = new System.Windows.Forms.MenuItem();
            this.logoBox = new System.Windows.Forms.PictureBox();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.blendedVmtCheckBox = new System.Windows.Forms.CheckBox();
            this.vtfVmtCheckBox = new System.Windows.Forms.CheckBox();
            this.vmtCheckBox = new System.Windows.Forms.CheckBox();
            this.vtfCheckBox = new System.Windows.Forms.CheckBox();
            this.tabControl1 = new System.Windows.Forms.TabControl();
            this.sOp = new System.Windows.Forms.TabPage();
            this.groupBox4 = new System.Windows.Forms.GroupBox();
            this.vertexColorCheck = new System.Windows.Forms.CheckBox();
            this.vertexAlphaCheck = new System.Windows.Forms.CheckBox();
            this.translucentCheck = new System.Windows.Forms.CheckBox();
            this.selfIlumCheck = new System.Windows.Forms.CheckBox();
            this.noLodCheck = new System.Windows.Forms.CheckBox();
            this.noFullCheck = new System.Windows.Forms.CheckBox();
            this.noDecalCheck = new System.Windows.Forms.CheckBox();
            this.noCullCheck = new System.Windows.Forms.CheckBox();
            this.multiPassCheck = new System.Windows.Forms.CheckBox();
            this.modelCheck = new System.Windows.Forms.CheckBox();
            this.halfLambertCheck = new System.Windows.Forms.CheckBox();
            this.envMapSatCheck = new System.Windows.Forms.CheckBox();
            this.envMapConCheck = new System.Windows.Forms.CheckBox();
            this.decalCheck = new System.Windows.Forms.CheckBox();
            this.alphaCheck = new System.Windows.Forms.CheckBox();
            this.additiveCheck = new System.Windows.Forms.CheckBox();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.openFile10 = new System.Windows.Forms.Button();
            this.param10b = new System.Windows.Forms.TextBox();
            this.param10a = new System.Windows.Forms.ComboBox();
            this.openFile9 = new System.Windows.Forms.Button();
            this.param9b = new System.Windows.Forms.TextBox();
            this.param9a = new System.Windows.Forms.ComboBox();
            this.openFile8 = new System.Windows.Forms.Button();
            this.param8b = new System.Windows.Forms.TextBox();
            this.param8a = new System.Windows.Forms.ComboBox();
            this.openFile7 = new System.Windows.Forms.Button();
            this.param7b = new System.Windows.Forms.TextBox();
            this.param7a = new System.Windows.Forms.ComboBox();
            this.openFile6 = new System.Windows.Forms.Button();
            this.param6b = new System.Windows.Forms.TextBox();
            this.param6a = new System.Windows.Forms.ComboBox();
            this.openFile5 = new System.Windows.Forms.Button();
            this.param5b = new System.Windows.Forms.TextBox();
            this.param5a = new System.Windows.Forms.ComboBox();
            this.openFile4 = new System.Windows.Forms.Button();
            this.param4b = new System.Windows.Forms.TextBox();
            this.param4a = new System.Windows.Forms.ComboBox();
            this.openFile3 = new System.Windows.Forms.Button();
            this.param3b = new System.Windows.Forms.TextBox();
            this.param3a = new System.Windows.Forms.ComboBox();
            this.openFile2 = new System.Windows.Forms.Button();
            this.param2b = new System.Windows.Forms.TextBox();
            this.param2a = new System.Windows.Forms.ComboBox();
            this.openFile1 = new System.Windows.Forms.Button();
            this.param1b = new System.Windows.Forms.TextBox();
            this.param1a = new System.Windows.Forms.ComboBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.surfacePropComboBox = new System.Windows.Forms.ComboBox();
            this.keywordsBox = new System.Windows.Forms.TextBox();
            this.openBaseTexture = new System.Windows.Forms.Button();
            this.baseTextureBox = new System.Windows.Forms.TextBox();
            this.shaderComboBox = new System.Windows.Forms.ComboBox();
            this.label4 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.aOp = new System.Windows.Forms.TabPage();
            this.groupBox11 = new System.Windows.Forms.GroupBox();
            this.edOptionCheckBox = new System.Windows.Forms.CheckBox();
            this.groupBox8 = new System.Windows.Forms.GroupBox();
            this.TemplateSaveButton = new System.Windows.Forms.Button();
            this.templateDescriptionBox = new System.Windows.Forms.TextBox();
            this.label8 = new System.Windows.Forms.Label();
            this.templateNameBox = new System.Windows.Forms.TextBox();
            this.label7 = new System.Windows.Forms.Label();
            this.groupBox7 = new System.Windows.Forms.GroupBox();
            this.surfaceProp2Combo = new System.Windows.Forms.ComboBox();
            this.openBaseTexture2 = new System.Windows.Forms.Button();
            this.label6 = new System.Windows.Forms.Label();
            this.baseTexture2Box = new System.Windows.Forms.TextBox();
            this.label5 = new System.Windows.Forms.Label();
            this.cOp = new System.Windows.Forms.TabPage();
            this.groupBox10 = new System.Windows.Forms.GroupBox();
            this.label10 = new System.Windows.Forms.Label();
            this.dxt5CheckBox = new System.Windows.Forms.CheckBox();
            this.noniceCheckBox = new System.Windows.Forms.CheckBox();
            this.nocompressCheckBox = new System.Windows.Forms.CheckBox();
            this.skyboxCheckBox = new System.Windows.Forms.CheckBox();
            this.clamptCheckBox = new System.Windows.Forms.CheckBox();
            this.clampsCheckBox = new System.Windows.Forms.CheckBox();
            this.nomipCheckBox = new System.Windows.Forms.CheckBox();
            this.nolodCheckBox = new System.Windows.Forms.CheckBox();
            this.groupBox9 = new System.Windows.Forms.GroupBox();
            this.label9 = new System.Windows.Forms.Label();
            this.noPauseCheckBox = new System.Windows.Forms.CheckBox();
            this.groupBox5 = new System.Windows.Forms.GroupBox();
            this.templateLoadButton = new System.Windows.Forms.Button();
            this.templateComboBox = new System.Windows.Forms.ComboBox();
            this.groupBox6 = new System.Windows.Forms.GroupBox();
            this.goButton = new System.Windows.Forms.Button();
            this.clearFormButton = new System.Windows.Forms.Button();
            this.groupBox1.SuspendLayout();
            this.tabControl1.SuspendLayout();
            this.sOp.SuspendLayout();
            this.groupBox4.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.aOp.SuspendLayout();
            this.groupBox11.SuspendLayout();
            this.groupBox8.SuspendLayout();
            this.groupBox7.SuspendLayout();
            this.cOp.SuspendLayout();
            this.groupBox10.SuspendLayout();
            this.groupBox9.SuspendLayout();
            this.groupBox5.SuspendLayout();
            this.groupBox6.SuspendLayout();
            this.SuspendLayout();
            // 
            // mainMenu1
            // 
            this.mainMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem1,
            this.menuItem2,
            this.menuItem3,
            this.menuItem4});
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 0;
            this.menuItem1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuExit});
            this.menuItem1.Text = "&File";
            // 
            // menuExit
            // 
            this.menuExit.Index = 0;
            this.menuExit.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftE;
            this.menuExit.Text = "&Exit";
            this.menuExit.Click += new System.EventHandler(this.menuExit_Click);
            // 
            // menuItem2
            // 
            this.menuItem2.Index = 1;
            this.menuItem2.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuMod});
            this.menuItem2.Text = "&Settings";
            // 
            // menuMod
            // 
            this.menuMod.Index = 0;
            this.menuMod.Shortcut = System.Windows.Forms.Shortcut.CtrlM;
            this.menuMod.Text = "&Mod Setup";
            this.menuMod.Click += new System.EventHandler(this.menuMod_Click);
            // 
            // menuItem3
            // 
            this.menuItem3.Index = 2;
            this.menuItem3.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuEditor});
            this.menuItem3.Text = "&Tools";
            // 
            // menuEditor
            // 
            this.menuEditor.Index = 0;
            this.menuEditor.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftE;
            this.menuEditor.Text = "&Editor";
            this.menuEditor.Click += new System.EventHandler(this.menuEditor_Click);
            // 
            // menuItem4
            // 
            this.menuItem4.Index = 3;
            this.menuItem4.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuAbout,
            this.menuDocs,
            this.menuValve});
            this.menuItem4.Text = "&Help";
            // 
            // menuAbout
            // 
            this.menuAbout.Index = 0;
            this.menuAbout.Shortcut = System.Windows.Forms.Shortcut.CtrlA;
            this.menuAbout.Text = "&About";
            this.menuAbout.Click += new System.EventHandler(this.menuAbout_Click);
            // 
            // menuDocs
            // 
            this.menuDocs.Index = 1;
            this.menuDocs.Shortcut = System.Windows.Forms.Shortcut.F1;
            this.menuDocs.Text = "&vmtCreate Documentation";
            this.menuDocs.Click += new System.EventHandler(this.menuDocs_Click);
            // 
            // menuValve
            // 
            this.menuValve.Index = 2;
            this.menuValve.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuMainPage,
            this.menuMaterials});
            this.menuValve.Text = "&Valve Developer Network";
            // 
            // menuMainPage
            // 
            this.menuMainPage.Index = 0;
            this.menuMainPage.Text = "&Main Page";
            this.menuMainPage.Click += new System.EventHandler(this.menuMainPage_Click);
            // 
            // menuMaterials
            // 
            this.menuMaterials.Index = 1;
            this.menuMaterials.Text = "&Creating Materials";
            this.menuMaterials.Click += new System.EventHandler(this.menuMaterials_Click);
            // 
            // logoBox
            // 
            this.logoBox.BackColor = System.Drawing.Color.White;
            this.logoBox.Image = ((System.Drawing.Image)(resources.GetObject("logoBox.Image")));
            this.logoBox.Location = new System.Drawing.Point(-8, -16);
            this.logoBox.Name = "logoBox";
            this.logoBox.Size = new System.Drawing.Size(528, 48);
            this.logoBox.TabIndex = 0;
            this.logoBox.TabStop = false;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.blendedVmtCheckBox);
            this.groupBox1.Controls.Add(this.vtfVmtCheckBox);
            this.groupBox1.Controls.Add(this.vmtCheckBox);
            this.groupBox1.Controls.Add(this.vtfCheckBox);
            this.groupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox1.Location = new System.Drawing.Point(8, 32);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(488, 40);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Mode";
            // 
            // blendedVmtCheckBox
            // 
            this.blendedVmtCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.blendedVmtCheckBox.Location = new System.Drawing.Point(208, 16);
            this.blendedVmtCheckBox.Name = "blendedVmtCheckBox";
            this.blendedVmtCheckBox.Size = new System.Drawing.Size(104, 16);
            this.blendedVmtCheckBox.TabIndex = 3;
            this.blendedVmtCheckBox.Text = "Blended VMT";
            this.blendedVmtCheckBox.Click += new System.EventHandler(this.blendedVmtCheckBox_Click);
            // 
            // vtfVmtCheckBox
            // 
            this.vtfVmtCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.vtfVmtCheckBox.Location = new System.Drawing.Point(136, 16);
            this.vtfVmtCheckBox.Name = "vtfVmtCheckBox";
            this.vtfVmtCheckBox.Size = new System.Drawing.Size(64, 16);
            this.vtfVmtCheckBox.TabIndex = 2;
            this.vtfVmtCheckBox.Text = "VTF/VMT";
            this.vtfVmtCheckBox.Click += new System.EventHandler(this.vtfVmtCheckBox_Click);
            // 
            // vmtCheckBox
            // 
            this.vmtCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.vmtCheckBox.Location = new System.Drawing.Point(80, 16);
            this.vmtCheckBox.Name = "vmtCheckBox";
            this.vmtCheckBox.Size = new System.Drawing.Size(48, 16);
            this.vmtCheckBox.TabIndex = 1;
            this.vmtCheckBox.Text = "VMT";
            this.vmtCheckBox.Click += new System.EventHandler(this.vmtCheckBox_Click);
            // 
            // vtfCheckBox
            // 
            this.vtfCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.vtfCheckBox.Location = new System.Drawing.Point(32, 16);
            this.vtfCheckBox.Name = "vtfCheckBox";
            this.vtfCheckBox.Size = new System.Drawing.Size(40, 16);
            this.vtfCheckBox.TabIndex = 0;
            this.vtfCheckBox.Text = "VTF";
            this.vtfCheckBox.Click += new System.EventHandler(this.vtfCheckBox_Click);
            // 
            // tabControl1
            // 
            this.tabControl1.Controls.Add(this.sOp);
            this.tabControl1.Controls.Add(this.aOp);
            this.tabControl1.Controls.Add(this.cOp);
            this.tabControl1.Location = new System.Drawing.Point(8, 80);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new System.Drawing.Size(488, 472);
            this.tabControl1.TabIndex = 2;
            // 
            // sOp
            // 
            this.sOp.BackColor = System.Drawing.Color.WhiteSmoke;
            this.sOp.Controls.Add(this.groupBox4);
            this.sOp.Controls.Add(this.groupBox3);
            this.sOp.Controls.Add(this.groupBox2);
            this.sOp.Location = new System.Drawing.Point(4, 22);
            this.sOp.Name = "sOp";
            this.sOp.Size = new System.Drawing.Size(480, 446);
            this.sOp.TabIndex = 0;
            this.sOp.Text = "Standard Options";
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.vertexColorCheck);
            this.groupBox4.Controls.Add(this.vertexAlphaCheck);
            this.groupBox4.Controls.Add(this.translucentCheck);
            this.groupBox4.Controls.Add(this.selfIlumCheck);
            this.groupBox4.Controls.Add(this.noLodCheck);
            this.groupBox4.Controls.Add(this.noFullCheck);
            this.groupBox4.Controls.Add(this.noDecalCheck);
            this.groupBox4.Controls.Add(this.noCullCheck);
            this.groupBox4.Controls.Add(this.multiPassCheck);
            this.groupBox4.Controls.Add(this.modelCheck);
            this.groupBox4.Controls.Add(this.halfLambertCheck);
            this.groupBox4.Controls.Add(this.envMapSatCheck);
            this.groupBox4.Controls.Add(this.envMapConCheck);
            this.groupBox4.Controls.Add(this.decalCheck);
            this.groupBox4.Controls.Add(this.alphaCheck);
            this.groupBox4.Controls.Add(this.additiveCheck);
            this.groupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox4.Location = new System.Drawing.Point(8, 352);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(464, 88);
            this.groupBox4.TabIndex = 2;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "One Clicks";
            // 
            // vertexColorCheck
            // 
            this.vertexColorCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.vertexColorCheck.Location = new System.Drawing.Point(352, 64);
            this.vertexColorCheck.Name = "vertexColorCheck";
            this.vertexColorCheck.Size = new System.Drawing.Size(104, 16);
            this.vertexColorCheck.TabIndex = 15;
            this.vertexColorCheck.Text = "Vertex Color";
            // 
            // vertexAlphaCheck
            // 
            this.vertexAlphaCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.vertexAlphaCheck.Location = new System.Drawing.Point(352, 48);
            this.vertexAlphaCheck.Name = "vertexAlphaCheck";
            this.vertexAlphaCheck.Size = new System.Drawing.Size(104, 16);
            this.vertexAlphaCheck.TabIndex = 14;
            this.vertexAlphaCheck.Text = "Vertex Alpha";
            // 
            // translucentCheck
            // 
            this.translucentCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.translucentCheck.Location = new System.Drawing.Point(352, 32);
            this.translucentCheck.Name = "translucentCheck";
            this.translucentCheck.Size = new System.Drawing.Size(104, 16);
            this.translucentCheck.TabIndex = 13;
            this.translucentCheck.Text = "Translucent";
            // 
            // selfIlumCheck
            // 
            this.selfIlumCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.selfIlumCheck.Location = new System.Drawing.Point(352, 16);
            this.selfIlumCheck.Name = "selfIlumCheck";
            this.selfIlumCheck.Size = new System.Drawing.Size(104, 16);
            this.selfIlumCheck.TabIndex = 12;
            this.selfIlumCheck.Text = "Self Illum";
            // 
            // noLodCheck
            // 
            this.noLodCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.noLodCheck.Location = new System.Drawing.Point(256, 64);
            this.noLodCheck.Name = "noLodCheck";
            this.noLodCheck.Size = new System.Drawing.Size(72, 16);
            this.noLodCheck.TabIndex = 11;
            this.noLodCheck.Text = "No Lod";
            // 
            // noFullCheck
            // 
            this.noFullCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.noFullCheck.Location = new System.Drawing.Point(256, 48);
            this.noFullCheck.Name = "noFullCheck";
            this.noFullCheck.Size = new System.Drawing.Size(88, 16);
            this.noFullCheck.TabIndex = 10;
            this.noFullCheck.Text = "No Fullbright";
            // 
            // noDecalCheck
            // 
            this.noDecalCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.noDecalCheck.Location = new System.Drawing.Point(256, 32);
            this.noDecalCheck.Name = "noDecalCheck";
            this.noDecalCheck.Size = new System.Drawing.Size(64, 16);
            this.noDecalCheck.TabIndex = 9;
            this.noDecalCheck.Text = "No Decal";
            // 
            // noCullCheck
            // 
            this.noCullCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.noCullCheck.Location = new System.Drawing.Point(256, 16);
            this.noCullCheck.Name = "noCullCheck";
            this.noCullCheck.Size = new System.Drawing.Size(64, 16);
            this.noCullCheck.TabIndex = 8;
            this.noCullCheck.Text = "No Cull";
            // 
            // multiPassCheck
            // 
            this.multiPassCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.multiPassCheck.Location = new System.Drawing.Point(136, 64);
            this.multiPassCheck.Name = "multiPassCheck";
            this.multiPassCheck.Size = new System.Drawing.Size(72, 16);
            this.multiPassCheck.TabIndex = 7;
            this.multiPassCheck.Text = "Multi Pass";
            // 
            // modelCheck
            // 
            this.modelCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.modelCheck.Location = new System.Drawing.Point(136, 48);
            this.modelCheck.Name = "modelCheck";
            this.modelCheck.Size = new System.Drawing.Size(104, 16);
            this.modelCheck.TabIndex = 6;
            this.modelCheck.Text = "Model";
            // 
            // halfLambertCheck
            // 
            this.halfLambertCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.halfLambertCheck.Location = new System.Drawing.Point(136, 32);
            this.halfLambertCheck.Name = "halfLambertCheck";
            this.halfLambertCheck.Size = new System.Drawing.Size(104, 16);
            this.halfLambertCheck.TabIndex = 5;
            this.halfLambertCheck.Text = "Half Lambert";
            // 
            // envMapSatCheck
            // 
            this.envMapSatCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.envMapSatCheck.Location = new System.Drawing.Point(136, 17);
            this.envMapSatCheck.Name = "envMapSatCheck";
            this.envMapSatCheck.Size = new System.Drawing.Size(120, 15);
            this.envMapSatCheck.TabIndex = 4;
            this.envMapSatCheck.Text = "Env Map Saturation";
            // 
            // envMapConCheck
            // 
            this.envMapConCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.envMapConCheck.Location = new System.Drawing.Point(16, 64);
            this.envMapConCheck.Name = "envMapConCheck";
            this.envMapConCheck.Size = new System.Drawing.Size(112, 16);
            this.envMapConCheck.TabIndex = 3;
            this.envMapConCheck.Text = "Env Map Contrast";
            // 
            // decalCheck
            // 
            this.decalCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.decalCheck.Location = new System.Drawing.Point(16, 48);
            this.decalCheck.Name = "decalCheck";
            this.decalCheck.Size = new System.Drawing.Size(48, 16);
            this.decalCheck.TabIndex = 2;
            this.decalCheck.Text = "Decal";
            // 
            // alphaCheck
            // 
            this.alphaCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.alphaCheck.Location = new System.Drawing.Point(16, 32);
            this.alphaCheck.Name = "alphaCheck";
            this.alphaCheck.Size = new System.Drawing.Size(72, 16);
            this.alphaCheck.TabIndex = 1;
            this.alphaCheck.Text = "Alpha Test";
            // 
            // additiveCheck
            // 
            this.additiveCheck.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.additiveCheck.Location = new System.Drawing.Point(16, 16);
            this.additiveCheck.Name = "additiveCheck";
            this.additiveCheck.Size = new System.Drawing.Size(64, 16);
            this.additiveCheck.TabIndex = 0;
            this.additiveCheck.Text = "Additive";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.openFile10);
            this.groupBox3.Controls.Add(this.param10b);
            this.groupBox3.Controls.Add(this.param10a);
            this.groupBox3.Controls.Add(this.openFile9);
            this.groupBox3.Controls.Add(this.param9b);
            this.groupBox3.Controls.Add(this.param9a);
            this.groupBox3.Controls.Add(this.openFile8);
            this.groupBox3.Controls.Add(this.param8b);
            this.groupBox3.Controls.Add(this.param8a);
            this.groupBox3.Controls.Add(this.openFile7);
            this.groupBox3.Controls.Add(this.param7b);
            this.groupBox3.Controls.Add(this.param7a);
            this.groupBox3.Controls.Add(this.openFile6);
            this.groupBox3.Controls.Add(this.param6b);
            this.groupBox3.Controls.Add(this.param6a);
            this.groupBox3.Controls.Add(this.openFile5);
            this.groupBox3.Controls.Add(this.param5b);
            this.groupBox3.Controls.Add(this.param5a);
            this.groupBox3.Controls.Add(this.openFile4);
            this.groupBox3.Controls.Add(this.param4b);
            this.groupBox3.Controls.Add(this.param4a);
            this.groupBox3.Controls.Add(this.openFile3);
            this.groupBox3.Controls.Add(this.param3b);
            this.groupBox3.Controls.Add(this.param3a);
            this.groupBox3.Controls.Add(this.openFile2);
            this.groupBox3.Controls.Add(this.param2b);
            this.groupBox3.Controls.Add(this.param2a);
            this.groupBox3.Controls.Add(this.openFile1);
            this.groupBox3.Controls.Add(this.param1b);
            this.groupBox3.Controls.Add(this.param1a);
            this.groupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox3.Location = new System.Drawing.Point(8, 80);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(464, 272);
            this.groupBox3.TabIndex = 1;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Advanced Parameters";
            // 
            // openFile10
            // 
            this.openFile10.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openFile10.Location = new System.Drawing.Point(432, 240);
            this.openFile10.Name = "openFile10";
            this.openFile10.Size = new System.Drawing.Size(23, 20);
            this.openFile10.TabIndex = 29;
            this.openFile10.Text = "...";
            this.openFile10.Click += new System.EventHandler(this.openFile10_Click);
            // 
            // param10b
            // 
            this.param10b.Location = new System.Drawing.Point(176, 240);
            this.param10b.Name = "param10b";
            this.param10b.Size = new System.Drawing.Size(248, 21);
            this.param10b.TabIndex = 28;
            this.param10b.Text = "";
            // 
            // param10a
            // 
            this.param10a.Items.AddRange(new object[] {
            "$additive",
            "$alphatest",
            "$basealphaenvmapmask",
            "$basetexturetransform",
            "$basetexturetransform2",
            "$bumpbasetexture2withbumpmap",
            "$bumpmap",
            "$bumpmap2",
            "$bumpscale",
            "$clientshader",
            "$color",
            "$crackmaterial",
            "$decal",
            "$decalscale",
            "$detail",
            "$detailscale",
            "$detailscale",
            "$envmap",
            "$envmapcontrast",
            "$envmapmask",
            "$envmapsaturation",
            "$envmaptint",
            "$fresnelreflection",
            "$halflambert",
            "$ignorevertexcolors",
            "$ignorez",
            "$iris",
            "$MaxLight",
            "$MinLight",
            "$mod2x",
            "$model",
            "$modelmaterial",
            "$multipass",
            "$no_fullbright",
            "$nocull",
            "$nodecal",
            "$nodiffusebumplighting",
            "$nofog",
            "$normalmapalphaenvmapmask",
            "$parallaxmap",
            "$parallaxmap",
            "$parallaxmapscale",
            "$parallaxmapscale",
            "$Pos",
            "$reflectivity",
            "$refractionAmount",
            "$selfillum",
            "$Size",
            "$spriteorientation",
            "$spriteorigin",
            "$spriterendermode",
            "$spritesize",
            "$texture2",
            "$translucent",
            "$unlitfactor",
            "$vertexalpha",
            "$vertexcolor",
            "%compileNoChop",
            "%compilepassbullets",
            "%detailtype",
            "%tooltexture"});
            this.param10a.Location = new System.Drawing.Point(8, 240);
            this.param10a.Name = "param10a";
            this.param10a.Size = new System.Drawing.Size(160, 21);
            this.param10a.TabIndex = 27;
            // 
            // openFile9
            // 
            this.openFile9.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openFile9.Location = new System.Drawing.Point(432, 216);
            this.openFile9.Name = "openFile9";
            this.openFile9.Size = new System.Drawing.Size(23, 20);
            this.openFile9.TabIndex = 26;
            this.openFile9.Text = "...";
            this.openFile9.Click += new System.EventHandler(this.openFile9_Click);
            // 
            // param9b
            // 
            this.param9b.Location = new System.Drawing.Point(176, 216);
            this.param9b.Name = "param9b";
            this.param9b.Size = new System.Drawing.Size(248, 21);
            this.param9b.TabIndex = 25;
            this.param9b.Text = "";
            // 
            // param9a
            // 
            this.param9a.Items.AddRange(new object[] {
            "$additive",
            "$alphatest",
            "$basealphaenvmapmask",
            "$basetexturetransform",
            "$basetexturetransform2",
            "$bumpbasetexture2withbumpmap",
            "$bumpmap",
            "$bumpmap2",
            "$bumpscale",
            "$clientshader",
            "$color",
            "$crackmaterial",
            "$decal",
            "$decalscale",
            "$detail",
            "$detailscale",
            "$detailscale",
            "$envmap",
            "$envmapcontrast",
            "$envmapmask",
            "$envmapsaturation",
            "$envmaptint",
            "$fresnelreflection",
            "$halflambert",
            "$ignorevertexcolors",
            "$ignorez",
            "$iris",
            "$MaxLight",
            "$MinLight",
            "$mod2x",
            "$model",
            "$modelmaterial",
            "$multipass",
            "$no_fullbright",
            "$nocull",
            "$nodecal",
            "$nodiffusebumplighting",
            "$nofog",
            "$normalmapalphaenvmapmask",
            "$parallaxmap",
            "$parallaxmap",
            "$parallaxmapscale",
            "$parallaxmapscale",
            "$Pos",
            "$reflectivity",
            "$refractionAmount",
            "$selfillum",
            "$Size",
            "$spriteorientation",
            "$spriteorigin",
            "$spriterendermode",
            "$spritesize",
            "$texture2",
            "$translucent",
            "$unlitfactor",
            "$vertexalpha",
            "$vertexcolor",
            "%compileNoChop",
            "%compilepassbullets",
            "%detailtype",
            "%tooltexture"});
            this.param9a.Location = new System.Drawing.Point(8, 216);
            this.param9a.Name = "param9a";
            this.param9a.Size = new System.Drawing.Size(160, 21);
            this.param9a.TabIndex = 24;
            // 
            // openFile8
            // 
            this.openFile8.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openFile8.Location = new System.Drawing.Point(432, 192);
            this.openFile8.Name = "openFile8";
            this.openFile8.Size = new System.Drawing.Size(23, 20);
            this.openFile8.TabIndex = 23;
            this.openFile8.Text = "...";
            this.openFile8.Click += new System.EventHandler(this.openFile8_Click);
            // 
            // param8b
            // 
            this.param8b.Location = new System.Drawing.Point(176, 192);
            this.param8b.Name = "param8b";
            this.param8b.Size = new System.Drawing.Size(248, 21);
            this.param8b.TabIndex = 22;
            this.param8b.Text = "";
            // 
            // param8a
            // 
            this.param8a.Items.AddRange(new object[] {
            "$additive",
            "$alphatest",
            "$basealphaenvmapmask",
            "$basetexturetransform",
            "$basetexturetransform2",
            "$bumpbasetexture2withbumpmap",
            "$bumpmap",
            "$bumpmap2",
            "$bumpscale",
            "$clientshader",
            "$color",
            "$crackmaterial",
            "$decal",
            "$decalscale",
            "$detail",
            "$detailscale",
            "$detailscale",
            "$envmap",
            "$envmapcontrast",
            "$envmapmask",
            "$envmapsaturation",
            "$envmaptint",
            "$fresnelreflection",
            "$halflambert",
            "$ignorevertexcolors",
            "$ignorez",
            "$iris",
            "$MaxLight",
            "$MinLight",
            "$mod2x",
            "$model",
            "$modelmaterial",
            "$multipass",
            "$no_fullbright",
            "$nocull",
            "$nodecal",
            "$nodiffusebumplighting",
            "$nofog",
            "$normalmapalphaenvmapmask",
            "$parallaxmap",
            "$parallaxmap",
            "$parallaxmapscale",
            "$parallaxmapscale",
            "$Pos",
            "$reflectivity",
            "$refractionAmount",
            "$selfillum",
            "$Size",
            "$spriteorientation",
            "$spriteorigin",
            "$spriterendermode",
            "$spritesize",
            "$texture2",
            "$translucent",
            "$unlitfactor",
            "$vertexalpha",
            "$vertexcolor",
            "%compileNoChop",
            "%compilepassbullets",
            "%detailtype",
            "%tooltexture"});
            this.param8a.Location = new System.Drawing.Point(8, 192);
            this.param8a.Name = "param8a";
            this.param8a.Size = new System.Drawing.Size(160, 21);
            this.param8a.TabIndex = 21;
            // 
            // openFile7
            // 
            this.openFile7.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openFile7.Location = new System.Drawing.Point(432, 168);
            this.openFile7.Name = "openFile7";
            this.openFile7.Size = new System.Drawing.Size(23, 20);
            this.openFile7.TabIndex = 20;
            this.openFile7.Text = "...";
            this.openFile7.Click += new System.EventHandler(this.openFile7_Click);
            // 
            // param7b
            // 
            this.param7b.Location = new System.Drawing.Point(176, 168);
            this.param7b.Name = "param7b";
            this.param7b.Size = new System.Drawing.Size(248, 21);
            this.param7b.TabIndex = 19;
            this.param7b.Text = "";
            // 
            // param7a
            // 
            this.param7a.Items.AddRange(new object[] {
            "$additive",
            "$alphatest",
            "$basealphaenvmapmask",
            "$basetexturetransform",
            "$basetexturetransform2",
            "$bumpbasetexture2withbumpmap",
            "$bumpmap",
            "$bumpmap2",
            "$bumpscale",
            "$clientshader",
            "$color",
            "$crackmaterial",
            "$decal",
            "$decalscale",
            "$detail",
            "$detailscale",
            "$detailscale",
            "$envmap",
            "$envmapcontrast",
            "$envmapmask",
            "$envmapsaturation",
            "$envmaptint",
            "$fresnelreflection",
            "$halflambert",
            "$ignorevertexcolors",
            "$ignorez",
            "$iris",
            "$MaxLight",
            "$MinLight",
            "$mod2x",
            "$model",
            "$modelmaterial",
            "$multipass",
            "$no_fullbright",
            "$nocull",
            "$nodecal",
            "$nodiffusebumplighting",
            "$nofog",
            "$normalmapalphaenvmapmask",
            "$parallaxmap",
            "$parallaxmap",
            "$parallaxmapscale",
            "$parallaxmapscale",
            "$Pos",
            "$reflectivity",
            "$refractionAmount",
            "$selfillum",
            "$Size",
            "$spriteorientation",
            "$spriteorigin",
            "$spriterendermode",
            "$spritesize",
            "$texture2",
            "$translucent",
            "$unlitfactor",
            "$vertexalpha",
            "$vertexcolor",
            "%compileNoChop",
            "%compilepassbullets",
            "%detailtype",
            "%tooltexture"});
            this.param7a.Location = new System.Drawing.Point(8, 168);
            this.param7a.Name = "param7a";
            this.param7a.Size = new System.Drawing.Size(160, 21);
            this.param7a.TabIndex = 18;
            // 
            // openFile6
            // 
            this.openFile6.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openFile6.Location = new System.Drawing.Point(432, 144);
            this.openFile6.Name = "openFile6";
            this.openFile6.Size = new System.Drawing.Size(23, 20);
            this.openFile6.TabIndex = 17;
            this.openFile6.Text = "...";
            this.openFile6.Click += new System.EventHandler(this.openFile6_Click);
            // 
            // param6b
            // 
            this.param6b.Location = new System.Drawing.Point(176, 144);
            this.param6b.Name = "param6b";
            this.param6b.Size = new System.Drawing.Size(248, 21);
            this.param6b.TabIndex = 16;
            this.param6b.Text = "";
            // 
            // param6a
            // 
            this.param6a.Items.AddRange(new object[] {
            "$additive",
            "$alphatest",
            "$basealphaenvmapmask",
            "$basetexturetransform",
            "$basetexturetransform2",
            "$bumpbasetexture2withbumpmap",
            "$bumpmap",
            "$bumpmap2",
            "$bumpscale",
            "$clientshader",
            "$color",
            "$crackmaterial",
            "$decal",
            "$decalscale",
            "$detail",
            "$detailscale",
            "$detailscale",
            "$envmap",
            "$envmapcontrast",
            "$envmapmask",
            "$envmapsaturation",
            "$envmaptint",
            "$fresnelreflection",
            "$halflambert",
            "$ignorevertexcolors",
            "$ignorez",
            "$iris",
            "$MaxLight",
            "$MinLight",
            "$mod2x",
            "$model",
            "$modelmaterial",
            "$multipass",
            "$no_fullbright",
            "$nocull",
            "$nodecal",
            "$nodiffusebumplighting",
            "$nofog",
            "$normalmapalphaenvmapmask",
            "$parallaxmap",
            "$parallaxmap",
            "$parallaxmapscale",
            "$parallaxmapscale",
            "$Pos",
            "$reflectivity",
            "$refractionAmount",
            "$selfillum",
            "$Size",
            "$spriteorientation",
            "$spriteorigin",
            "$spriterendermode",
            "$spritesize",
            "$texture2",
            "$translucent",
            "$unlitfactor",
            "$vertexalpha",
            "$vertexcolor",
            "%compileNoChop",
            "%compilepassbullets",
            "%detailtype",
            "%tooltexture"});
            this.param6a.Location = new System.Drawing.Point(8, 144);
            this.param6a.Name = "param6a";
            this.param6a.Size = new System.Drawing.Size(160, 21);
            this.param6a.TabIndex = 15;
            // 
            // openFile5
            // 
            this.openFile5.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openFile5.Location = new System.Drawing.Point(432, 120);
            this.openFile5.Name = "openFile5";
            this.openFile5.Size = new System.Drawing.Size(23, 20);
            this.openFile5.TabIndex = 14;
            this.openFile5.Text = "...";
            this.openFile5.Click += new System.EventHandler(this.openFile5_Click);
            // 
            // param5b
            // 
            this.param5b.Location = new System.Drawing.Point(176, 120);
            this.param5b.Name = "param5b";
            this.param5b.Size = new System.Drawing.Size(248, 21);
            this.param5b.TabIndex = 13;
            this.param5b.Text = "";
            // 
            // param5a
            // 
            this.param5a.Items.AddRange(new object[] {
            "$additive",
            "$alphatest",
            "$basealphaenvmapmask",
            "$basetexturetransform",
            "$basetexturetransform2",
            "$bumpbasetexture2withbumpmap",
            "$bumpmap",
            "$bumpmap2",
            "$bumpscale",
            "$clientshader",
            "$color",
            "$crackmaterial",
            "$decal",
            "$decalscale",
            "$detail",
            "$detailscale",
            "$detailscale",
            "$envmap",
            "$envmapcontrast",
            "$envmapmask",
            "$envmapsaturation",
            "$envmaptint",
            "$fresnelreflection",
            "$halflambert",
            "$ignorevertexcolors",
            "$ignorez",
            "$iris",
            "$MaxLight",
            "$MinLight",
            "$mod2x",
            "$model",
            "$modelmaterial",
            "$multipass",
            "$no_fullbright",
            "$nocull",
            "$nodecal",
            "$nodiffusebumplighting",
            "$nofog",
            "$normalmapalphaenvmapmask",
            "$parallaxmap",
            "$parallaxmap",
            "$parallaxmapscale",
            "$parallaxmapscale",
            "$Pos",
            "$reflectivity",
            "$refractionAmount",
            "$selfillum",
            "$Size",
            "$spriteorientation",
            "$spriteorigin",
            "$spriterendermode",
            "$spritesize",
            "$texture2",
            "$translucent",
            "$unlitfactor",
            "$vertexalpha",
            "$vertexcolor",
            "%compileNoChop",
            "%compilepassbullets",
            "%detailtype",
            "%tooltexture"});
            this.param5a.Location = new System.Drawing.Point(8, 120);
            this.param5a.Name = "param5a";
            this.param5a.Size = new System.Drawing.Size(160, 21);
            this.param5a.TabIndex = 12;
            // 
            // openFile4
            // 
            this.openFile4.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openFile4.Location = new System.Drawing.Point(432, 96);
            this.openFile4.Name = "openFile4";
            this.openFile4.Size = new System.Drawing.Size(23, 20);
            this.openFile4.TabIndex = 11;
            this.openFile4.Text = "...";
            this.openFile4.Click += new System.EventHandler(this.openFile4_Click);
            // 
            // param4b
            // 
            this.param4b.Location = new System.Drawing.Point(176, 96);
            this.param4b.Name = "param4b";
            this.param4b.Size = new System.Drawing.Size(248, 21);
            this.param4b.TabIndex = 10;
            this.param4b.Text = "";
            // 
            // param4a
            // 
            this.param4a.Items.AddRange(new object[] {
            "$additive",
            "$alphatest",
            "$basealphaenvmapmask",
            "$basetexturetransform",
            "$basetexturetransform2",
            "$bumpbasetexture2withbumpmap",
            "$bumpmap",
            "$bumpmap2",
            "$bumpscale",
            "$clientshader",
            "$color",
            "$crackmaterial",
            "$decal",
            "$decalscale",
            "$detail",
            "$detailscale",
            "$detailscale",
            "$envmap",
            "$envmapcontrast",
            "$envmapmask",
            "$envmapsaturation",
            "$envmaptint",
            "$fresnelreflection",
            "$halflambert",
            "$ignorevertexcolors",
            "$ignorez",
            "$iris",
            "$MaxLight",
            "$MinLight",
            "$mod2x",
            "$model",
            "$modelmaterial",
            "$multipass",
            "$no_fullbright",
            "$nocull",
            "$nodecal",
            "$nodiffusebumplighting",
            "$nofog",
            "$normalmapalphaenvmapmask",
            "$parallaxmap",
            "$parallaxmap",
            "$parallaxmapscale",
            "$parallaxmapscale",
            "$Pos",
            "$reflectivity",
            "$refractionAmount",
            "$selfillum",
            "$Size",
            "$spriteorientation",
            "$spriteorigin",
            "$spriterendermode",
            "$spritesize",
            "$texture2",
            "$translucent",
            "$unlitfactor",
            "$vertexalpha",
            "$vertexcolor",
            "%compileNoChop",
            "%compilepassbullets",
            "%detailtype",
            "%tooltexture"});
            this.param4a.Location = new System.Drawing.Point(8, 96);
            this.param4a.Name = "param4a";
            this.param4a.Size = new System.Drawing.Size(160, 21);
            this.param4a.TabIndex = 9;
            // 
            // openFile3
            // 
            this.openFile3.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openFile3.Location = new System.Drawing.Point(432, 72);
            this.openFile3.Name = "openFile3";
            this.openFile3.Size = new System.Drawing.Size(23, 20);
            this.openFile3.TabIndex = 8;
            this.openFile3.Text = "...";
            this.openFile3.Click += new System.EventHandler(this.openFile3_Click);
            // 
            // param3b
            // 
            this.param3b.Location = new System.Drawing.Point(176, 72);
            this.param3b.Name = "param3b";
            this.param3b.Size = new System.Drawing.Size(248, 21);
            this.param3b.TabIndex = 7;
            this.param3b.Text = "";
            // 
            // param3a
            // 
            this.param3a.Items.AddRange(new object[] {
            "$additive",
            "$alphatest",
            "$basealphaenvmapmask",
            "$basetexturetransform",
            "$basetexturetransform2",
            "$bumpbasetexture2withbumpmap",
            "$bumpmap",
            "$bumpmap2",
            "$bumpscale",
            "$clientshader",
            "$color",
            "$crackmaterial",
            "$decal",
            "$decalscale",
            "$detail",
            "$detailscale",
            "$detailscale",
            "$envmap",
            "$envmapcontrast",
            "$envmapmask",
            "$envmapsaturation",
            "$envmaptint",
            "$fresnelreflection",
            "$halflambert",
            "$ignorevertexcolors",
            "$ignorez",
            "$iris",
            "$MaxLight",
            "$MinLight",
            "$mod2x",
            "$model",
            "$modelmaterial",
            "$multipass",
            "$no_fullbright",
            "$nocull",
            "$nodecal",
            "$nodiffusebumplighting",
            "$nofog",
            "$normalmapalphaenvmapmask",
            "$parallaxmap",
            "$parallaxmap",
            "$parallaxmapscale",
            "$parallaxmapscale",
            "$Pos",
            "$reflectivity",
            "$refractionAmount",
            "$selfillum",
            "$Size",
            "$spriteorientation",
            "$spriteorigin",
            "$spriterendermode",
            "$spritesize",
            "$texture2",
            "$translucent",
            "$unlitfactor",
            "$vertexalpha",
            "$vertexcolor",
            "%compileNoChop",
            "%compilepassbullets",
            "%detailtype",
            "%tooltexture"});
            this.param3a.Location = new System.Drawing.Point(8, 72);
            this.param3a.Name = "param3a";
            this.param3a.Size = new System.Drawing.Size(160, 21);
            this.param3a.TabIndex = 6;
            // 
            // openFile2
            // 
            this.openFile2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openFile2.Location = new System.Drawing.Point(432, 48);
            this.openFile2.Name = "openFile2";
            this.openFile2.Size = new System.Drawing.Size(23, 20);
            this.openFile2.TabIndex = 5;
            this.openFile2.Text = "...";
            this.openFile2.Click += new System.EventHandler(this.openFile2_Click);
            // 
            // param2b
            // 
            this.param2b.Location = new System.Drawing.Point(176, 48);
            this.param2b.Name = "param2b";
            this.param2b.Size = new System.Drawing.Size(248, 21);
            this.param2b.TabIndex = 4;
            this.param2b.Text = "";
            // 
            // param2a
            // 
            this.param2a.Items.AddRange(new object[] {
            "$additive",
            "$alphatest",
            "$basealphaenvmapmask",
            "$basetexturetransform",
            "$basetexturetransform2",
            "$bumpbasetexture2withbumpmap",
            "$bumpmap",
            "$bumpmap2",
            "$bumpscale",
            "$clientshader",
            "$color",
            "$crackmaterial",
            "$decal",
            "$decalscale",
            "$detail",
            "$detailscale",
            "$detailscale",
            "$envmap",
            "$envmapcontrast",
            "$envmapmask",
            "$envmapsaturation",
            "$envmaptint",
            "$fresnelreflection",
            "$halflambert",
            "$ignorevertexcolors",
            "$ignorez",
            "$iris",
            "$MaxLight",
            "$MinLight",
            "$mod2x",
            "$model",
            "$modelmaterial",
            "$multipass",
            "$no_fullbright",
            "$nocull",
            "$nodecal",
            "$nodiffusebumplighting",
            "$nofog",
            "$normalmapalphaenvmapmask",
            "$parallaxmap",
            "$parallaxmap",
            "$parallaxmapscale",
            "$parallaxmapscale",
            "$Pos",
            "$reflectivity",
            "$refractionAmount",
            "$selfillum",
            "$Size",
            "$spriteorientation",
            "$spriteorigin",
            "$spriterendermode",
            "$spritesize",
            "$texture2",
            "$translucent",
            "$unlitfactor",
            "$vertexalpha",
            "$vertexcolor",
            "%compileNoChop",
            "%compilepassbullets",
            "%detailtype",
            "%tooltexture"});
            this.param2a.Location = new System.Drawing.Point(8, 48);
            this.param2a.Name = "param2a";
            this.param2a.Size = new System.Drawing.Size(160, 21);
            this.param2a.TabIndex = 3;
            // 
            // openFile1
            // 
            this.openFile1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openFile1.Location = new System.Drawing.Point(432, 24);
            this.openFile1.Name = "openFile1";
            this.openFile1.Size = new System.Drawing.Size(23, 20);
            this.openFile1.TabIndex = 2;
            this.openFile1.Text = "...";
            this.openFile1.Click += new System.EventHandler(this.openFile1_Click);
            // 
            // param1b
            // 
            this.param1b.Location = new System.Drawing.Point(176, 24);
            this.param1b.Name = "param1b";
            this.param1b.Size = new System.Drawing.Size(248, 21);
            this.param1b.TabIndex = 1;
            this.param1b.Text = "";
            // 
            // param1a
            // 
            this.param1a.Items.AddRange(new object[] {
            "$additive",
            "$alphatest",
            "$basealphaenvmapmask",
            "$basetexturetransform",
            "$basetexturetransform2",
            "$bumpbasetexture2withbumpmap",
            "$bumpmap",
            "$bumpmap2",
            "$bumpscale",
            "$clientshader",
            "$color",
            "$crackmaterial",
            "$decal",
            "$decalscale",
            "$detail",
            "$detailscale",
            "$detailscale",
            "$envmap",
            "$envmapcontrast",
            "$envmapmask",
            "$envmapsaturation",
            "$envmaptint",
            "$fresnelreflection",
            "$halflambert",
            "$ignorevertexcolors",
            "$ignorez",
            "$iris",
            "$MaxLight",
            "$MinLight",
            "$mod2x",
            "$model",
            "$modelmaterial",
            "$multipass",
            "$no_fullbright",
            "$nocull",
            "$nodecal",
            "$nodiffusebumplighting",
            "$nofog",
            "$normalmapalphaenvmapmask",
            "$parallaxmap",
            "$parallaxmap",
            "$parallaxmapscale",
            "$parallaxmapscale",
            "$Pos",
            "$reflectivity",
            "$refractionAmount",
            "$selfillum",
            "$Size",
            "$spriteorientation",
            "$spriteorigin",
            "$spriterendermode",
            "$spritesize",
            "$texture2",
            "$translucent",
            "$unlitfactor",
            "$vertexalpha",
            "$vertexcolor",
            "%compileNoChop",
            "%compilepassbullets",
            "%detailtype",
            "%tooltexture"});
            this.param1a.Location = new System.Drawing.Point(8, 24);
            this.param1a.Name = "param1a";
            this.param1a.Size = new System.Drawing.Size(160, 21);
            this.param1a.TabIndex = 0;
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.surfacePropComboBox);
            this.groupBox2.Controls.Add(this.keywordsBox);
            this.groupBox2.Controls.Add(this.openBaseTexture);
            this.groupBox2.Controls.Add(this.baseTextureBox);
            this.groupBox2.Controls.Add(this.shaderComboBox);
            this.groupBox2.Controls.Add(this.label4);
            this.groupBox2.Controls.Add(this.label3);
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Controls.Add(this.label1);
            this.groupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox2.Location = new System.Drawing.Point(8, 8);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(464, 72);
            this.groupBox2.TabIndex = 0;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Basic Parameters";
            // 
            // surfacePropComboBox
            // 
            this.surfacePropComboBox.Items.AddRange(new object[] {
            "alienflesh",
            "antlion",
            "antlionsand",
            "armorflesh",
            "baserock",
            "bloodyflesh",
            "boulder",
            "brakingrubbertire",
            "brick",
            "canister",
            "cardboard",
            "carpet",
            "ceiling_tile",
            "chain",
            "chainlink",
            "combine_glass",
            "combine_metal",
            "computer",
            "concrete",
            "concrete_block",
            "crowbar",
            "default",
            "default_silent",
            "dirt",
            "flesh",
            "floating_metal_barrel",
            "floatingstandable",
            "foliage",
            "glass",
            "glassbottle",
            "grass",
            "gravel",
            "gravel",
            "grenade",
            "gunship",
            "ice",
            "item",
            "jeeptire",
            "ladder",
            "metal",
            "metal_barrel",
            "metal_bouncy",
            "Metal_Box",
            "metal_seafloorcar",
            "metalgrate",
            "metalpanel",
            "metalvehicle",
            "metalvent",
            "mud",
            "no_decal",
            "paintcan",
            "paper",
            "papercup",
            "plaster",
            "plastic",
            "plastic_barrel",
            "plastic_barrel_buoyant",
            "Plastic_Box",
            "player",
            "player_control_clip",
            "popcan",
            "pottery",
            "quicksand",
            "rock",
            "roller",
            "rubber",
            "rubbertire",
            "sand",
            "slidingrubbertire",
            "slidingrubbertire_front",
            "slidingrubbertire_rear",
            "slime",
            "slipperymetal",
            "slipperyslime",
            "snow",
            "solidmetal",
            "strider",
            "tile",
            "wade",
            "water",
            "watermelon",
            "weapon",
            "wood",
            "Wood_Box",
            "Wood_Crate",
            "Wood_Furniture",
            "Wood_lowdensity",
            "Wood_Panel",
            "Wood_Plank",
            "Wood_Solid",
            "zombieflesh"});
            this.surfacePropComboBox.Location = new System.Drawing.Point(336, 17);
            this.surfacePropComboBox.Name = "surfacePropComboBox";
            this.surfacePropComboBox.TabIndex = 9;
            // 
            // keywordsBox
            // 
            this.keywordsBox.Location = new System.Drawing.Point(336, 40);
            this.keywordsBox.Name = "keywordsBox";
            this.keywordsBox.Size = new System.Drawing.Size(120, 21);
            this.keywordsBox.TabIndex = 8;
            this.keywordsBox.Text = "";
            // 
            // openBaseTexture
            // 
            this.openBaseTexture.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openBaseTexture.Location = new System.Drawing.Point(224, 40);
            this.openBaseTexture.Name = "openBaseTexture";
            this.openBaseTexture.Size = new System.Drawing.Size(23, 20);
            this.openBaseTexture.TabIndex = 6;
            this.openBaseTexture.Text = "...";
            this.openBaseTexture.Click += new System.EventHandler(this.openBaseTexture_Click);
            // 
            // baseTextureBox
            // 
            this.baseTextureBox.Location = new System.Drawing.Point(88, 40);
            this.baseTextureBox.Name = "baseTextureBox";
            this.baseTextureBox.Size = new System.Drawing.Size(128, 21);
            this.baseTextureBox.TabIndex = 5;
            this.baseTextureBox.Text = "";
            // 
            // shaderComboBox
            // 
            this.shaderComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.shaderComboBox.Items.AddRange(new object[] {
            "alienscale ",
            "bloom ",
            "blurfilterx",
            "blurfiltery",
            "cable",
            "camo",
            "cloud",
            "decal",
            "decalmodulate",
            "downsample",
            "eyeball",
            "eyes",
            "fillrate",
            "gooinglass",
            "internalframesync",
            "jellyfish",
            "jojirium",
            "lightmappedgeneric",
            "lightmappedtwotexture",
            "modulate",
            "overlay_fit",
            "particlesphere",
            "predator",
            "reflecttexture",
            "refract",
            "shadow",
            "shadowbuild",
            "shadowmodel",
            "showdestalpha",
            "subrect",
            "skyfog",
            "sprite",
            "teeth",
            "translucentlightmap",
            "unlitgeneric",
            "unlittwotexture",
            "vertexlitgeneric",
            "vertexnormals",
            "volumetricfog",
            "water",
            "watersurfacebottom",
            "wireframe",
            "worldtwotextureblend",
            "worldvertexalpha",
            "worldvertextransition"});
            this.shaderComboBox.Location = new System.Drawing.Point(88, 16);
            this.shaderComboBox.Name = "shaderComboBox";
            this.shaderComboBox.Size = new System.Drawing.Size(160, 21);
            this.shaderComboBox.TabIndex = 4;
            // 
            // label4
            // 
            this.label4.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label4.Location = new System.Drawing.Point(264, 40);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(56, 16);
            this.label4.TabIndex = 3;
            this.label4.Text = "Keywords:";
            // 
            // label3
            // 
            this.label3.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label3.Location = new System.Drawing.Point(264, 16);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(72, 16);
            this.label3.TabIndex = 2;
            this.label3.Text = "Surface Prop:";
            // 
            // label2
            // 
            this.label2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label2.Location = new System.Drawing.Point(16, 40);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(80, 16);
            this.label2.TabIndex = 1;
            this.label2.Text = "Base Texture:";
            // 
            // label1
            // 
            this.label1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label1.Location = new System.Drawing.Point(16, 16);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(48, 23);
            this.label1.TabIndex = 0;
            this.label1.Text = "Shader:";
            // 
            // aOp
            // 
            this.aOp.BackColor = System.Drawing.Color.WhiteSmoke;
            this.aOp.Controls.Add(this.groupBox11);
            this.aOp.Controls.Add(this.groupBox8);
            this.aOp.Controls.Add(this.groupBox7);
            this.aOp.Location = new System.Drawing.Point(4, 22);
            this.aOp.Name = "aOp";
            this.aOp.Size = new System.Drawing.Size(480, 446);
            this.aOp.TabIndex = 1;
            this.aOp.Text = "Advanced Options";
            // 
            // groupBox11
            // 
            this.groupBox11.Controls.Add(this.edOptionCheckBox);
            this.groupBox11.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox11.Location = new System.Drawing.Point(8, 136);
            this.groupBox11.Name = "groupBox11";
            this.groupBox11.Size = new System.Drawing.Size(464, 56);
            this.groupBox11.TabIndex = 2;
            this.groupBox11.TabStop = false;
            this.groupBox11.Text = "Editor Options";
            // 
            // edOptionCheckBox
            // 
            this.edOptionCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.edOptionCheckBox.Location = new System.Drawing.Point(24, 24);
            this.edOptionCheckBox.Name = "edOptionCheckBox";
            this.edOptionCheckBox.Size = new System.Drawing.Size(208, 16);
            this.edOptionCheckBox.TabIndex = 0;
            this.edOptionCheckBox.Text = "Open Editor after VMT Creation";
            this.edOptionCheckBox.Click += new System.EventHandler(this.edOptionCheckBox_Click);
            // 
            // groupBox8
            // 
            this.groupBox8.Controls.Add(this.TemplateSaveButton);
            this.groupBox8.Controls.Add(this.templateDescriptionBox);
            this.groupBox8.Controls.Add(this.label8);
            this.groupBox8.Controls.Add(this.templateNameBox);
            this.groupBox8.Controls.Add(this.label7);
            this.groupBox8.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox8.Location = new System.Drawing.Point(8, 192);
            this.groupBox8.Name = "groupBox8";
            this.groupBox8.Size = new System.Drawing.Size(464, 144);
            this.groupBox8.TabIndex = 1;
            this.groupBox8.TabStop = false;
            this.groupBox8.Text = "Template Creation";
            // 
            // TemplateSaveButton
            // 
            this.TemplateSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.TemplateSaveButton.Location = new System.Drawing.Point(128, 112);
            this.TemplateSaveButton.Name = "TemplateSaveButton";
            this.TemplateSaveButton.TabIndex = 4;
            this.TemplateSaveButton.Text = "Save";
            this.TemplateSaveButton.Click += new System.EventHandler(this.TemplateSaveButton_Click);
            // 
            // templateDescriptionBox
            // 
            this.templateDescriptionBox.Location = new System.Drawing.Point(24, 80);
            this.templateDescriptionBox.Name = "templateDescriptionBox";
            this.templateDescriptionBox.Size = new System.Drawing.Size(176, 21);
            this.templateDescriptionBox.TabIndex = 3;
            this.templateDescriptionBox.Text = "";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(24, 64);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(120, 16);
            this.label8.TabIndex = 2;
            this.label8.Text = "Template Description";
            // 
            // templateNameBox
            // 
            this.templateNameBox.Location = new System.Drawing.Point(24, 40);
            this.templateNameBox.Name = "templateNameBox";
            this.templateNameBox.Size = new System.Drawing.Size(176, 21);
            this.templateNameBox.TabIndex = 1;
            this.templateNameBox.Text = "";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(24, 24);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(100, 16);
            this.label7.TabIndex = 0;
            this.label7.Text = "Template Name";
            // 
            // groupBox7
            // 
            this.groupBox7.Controls.Add(this.surfaceProp2Combo);
            this.groupBox7.Controls.Add(this.openBaseTexture2);
            this.groupBox7.Controls.Add(this.label6);
            this.groupBox7.Controls.Add(this.baseTexture2Box);
            this.groupBox7.Controls.Add(this.label5);
            this.groupBox7.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox7.Location = new System.Drawing.Point(8, 8);
            this.groupBox7.Name = "groupBox7";
            this.groupBox7.Size = new System.Drawing.Size(464, 128);
            this.groupBox7.TabIndex = 0;
            this.groupBox7.TabStop = false;
            this.groupBox7.Text = "Blended VMT Parameters";
            // 
            // surfaceProp2Combo
            // 
            this.surfaceProp2Combo.Items.AddRange(new object[] {
            "alienflesh",
            "antlion",
            "antlionsand",
            "armorflesh",
            "baserock",
            "bloodyflesh",
            "boulder",
            "brakingrubbertire",
            "brick",
            "canister",
            "cardboard",
            "carpet",
            "ceiling_tile",
            "chain",
            "chainlink",
            "combine_glass",
            "combine_metal",
            "computer",
            "concrete",
            "concrete_block",
            "crowbar",
            "default",
            "default_silent",
            "dirt",
            "flesh",
            "floating_metal_barrel",
            "floatingstandable",
            "foliage",
            "glass",
            "glassbottle",
            "grass",
            "gravel",
            "gravel",
            "grenade",
            "gunship",
            "ice",
            "item",
            "jeeptire",
            "ladder",
            "metal",
            "metal_barrel",
            "metal_bouncy",
            "Metal_Box",
            "metal_seafloorcar",
            "metalgrate",
            "metalpanel",
            "metalvehicle",
            "metalvent",
            "mud",
            "no_decal",
            "paintcan",
            "paper",
            "papercup",
            "plaster",
            "plastic",
            "plastic_barrel",
            "plastic_barrel_buoyant",
            "Plastic_Box",
            "player",
            "player_control_clip",
            "popcan",
            "pottery",
            "quicksand",
            "rock",
            "roller",
            "rubber",
            "rubbertire",
            "sand",
            "slidingrubbertire",
            "slidingrubbertire_front",
            "slidingrubbertire_rear",
            "slime",
            "slipperymetal",
            "slipperyslime",
            "snow",
            "solidmetal",
            "strider",
            "tile",
            "wade",
            "water",
            "watermelon",
            "weapon",
            "wood",
            "Wood_Box",
            "Wood_Crate",
            "Wood_Furniture",
            "Wood_lowdensity",
            "Wood_Panel",
            "Wood_Plank",
            "Wood_Solid",
            "zombieflesh"});
            this.surfaceProp2Combo.Location = new System.Drawing.Point(24, 88);
            this.surfaceProp2Combo.Name = "surfaceProp2Combo";
            this.surfaceProp2Combo.Size = new System.Drawing.Size(192, 21);
            this.surfaceProp2Combo.TabIndex = 5;
            // 
            // openBaseTexture2
            // 
            this.openBaseTexture2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.openBaseTexture2.Location = new System.Drawing.Point(224, 40);
            this.openBaseTexture2.Name = "openBaseTexture2";
            this.openBaseTexture2.Size = new System.Drawing.Size(23, 20);
            this.openBaseTexture2.TabIndex = 4;
            this.openBaseTexture2.Text = "...";
            this.openBaseTexture2.Click += new System.EventHandler(this.openBaseTexture2_Click);
            // 
            // label6
            // 
            this.label6.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label6.Location = new System.Drawing.Point(24, 64);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(100, 16);
            this.label6.TabIndex = 2;
            this.label6.Text = "Surface Prop 2";
            // 
            // baseTexture2Box
            // 
            this.baseTexture2Box.Location = new System.Drawing.Point(24, 40);
            this.baseTexture2Box.Name = "baseTexture2Box";
            this.baseTexture2Box.Size = new System.Drawing.Size(192, 21);
            this.baseTexture2Box.TabIndex = 1;
            this.baseTexture2Box.Text = "";
            // 
            // label5
            // 
            this.label5.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label5.Location = new System.Drawing.Point(24, 24);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(100, 16);
            this.label5.TabIndex = 0;
            this.label5.Text = "Base Texture 2";
            // 
            // cOp
            // 
            this.cOp.BackColor = System.Drawing.Color.WhiteSmoke;
            this.cOp.Controls.Add(this.groupBox10);
            this.cOp.Controls.Add(this.groupBox9);
            this.cOp.Location = new System.Drawing.Point(4, 22);
            this.cOp.Name = "cOp";
            this.cOp.Size = new System.Drawing.Size(480, 446);
            this.cOp.TabIndex = 2;
            this.cOp.Text = "Compile Options";
            // 
            // groupBox10
            // 
            this.groupBox10.Controls.Add(this.label10);
            this.groupBox10.Controls.Add(this.dxt5CheckBox);
            this.groupBox10.Controls.Add(this.noniceCheckBox);
            this.groupBox10.Controls.Add(this.nocompressCheckBox);
            this.groupBox10.Controls.Add(this.skyboxCheckBox);
            this.groupBox10.Controls.Add(this.clamptCheckBox);
            this.groupBox10.Controls.Add(this.clampsCheckBox);
            this.groupBox10.Controls.Add(this.nomipCheckBox);
            this.groupBox10.Controls.Add(this.nolodCheckBox);
            this.groupBox10.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox10.Location = new System.Drawing.Point(8, 88);
            this.groupBox10.Name = "groupBox10";
            this.groupBox10.Size = new System.Drawing.Size(464, 160);
            this.groupBox10.TabIndex = 1;
            this.groupBox10.TabStop = false;
            this.groupBox10.Text = "Text File Options";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(16, 24);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(416, 16);
            this.label10.TabIndex = 8;
            this.label10.Text = "The options below can be added to the .txt file for use in compiling the texture.";
            // 
            // dxt5CheckBox
            // 
            this.dxt5CheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.dxt5CheckBox.Location = new System.Drawing.Point(160, 112);
            this.dxt5CheckBox.Name = "dxt5CheckBox";
            this.dxt5CheckBox.Size = new System.Drawing.Size(104, 16);
            this.dxt5CheckBox.TabIndex = 7;
            this.dxt5CheckBox.Text = "$dxt5";
            // 
            // noniceCheckBox
            // 
            this.noniceCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.noniceCheckBox.Location = new System.Drawing.Point(160, 96);
            this.noniceCheckBox.Name = "noniceCheckBox";
            this.noniceCheckBox.Size = new System.Drawing.Size(104, 16);
            this.noniceCheckBox.TabIndex = 6;
            this.noniceCheckBox.Text = "$nonice";
            // 
            // nocompressCheckBox
            // 
            this.nocompressCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.nocompressCheckBox.Location = new System.Drawing.Point(160, 80);
            this.nocompressCheckBox.Name = "nocompressCheckBox";
            this.nocompressCheckBox.Size = new System.Drawing.Size(104, 16);
            this.nocompressCheckBox.TabIndex = 5;
            this.nocompressCheckBox.Text = "$nocompress";
            // 
            // skyboxCheckBox
            // 
            this.skyboxCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.skyboxCheckBox.Location = new System.Drawing.Point(160, 64);
            this.skyboxCheckBox.Name = "skyboxCheckBox";
            this.skyboxCheckBox.Size = new System.Drawing.Size(104, 16);
            this.skyboxCheckBox.TabIndex = 4;
            this.skyboxCheckBox.Text = "$skybox";
            // 
            // clamptCheckBox
            // 
            this.clamptCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.clamptCheckBox.Location = new System.Drawing.Point(24, 112);
            this.clamptCheckBox.Name = "clamptCheckBox";
            this.clamptCheckBox.Size = new System.Drawing.Size(104, 16);
            this.clamptCheckBox.TabIndex = 3;
            this.clamptCheckBox.Text = "$clampt";
            // 
            // clampsCheckBox
            // 
            this.clampsCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.clampsCheckBox.Location = new System.Drawing.Point(24, 96);
            this.clampsCheckBox.Name = "clampsCheckBox";
            this.clampsCheckBox.Size = new System.Drawing.Size(104, 16);
            this.clampsCheckBox.TabIndex = 2;
            this.clampsCheckBox.Text = "$clamps";
            // 
            // nomipCheckBox
            // 
            this.nomipCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.nomipCheckBox.Location = new System.Drawing.Point(24, 80);
            this.nomipCheckBox.Name = "nomipCheckBox";
            this.nomipCheckBox.Size = new System.Drawing.Size(104, 16);
            this.nomipCheckBox.TabIndex = 1;
            this.nomipCheckBox.Text = "$nomip";
            // 
            // nolodCheckBox
            // 
            this.nolodCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.nolodCheckBox.Location = new System.Drawing.Point(24, 64);
            this.nolodCheckBox.Name = "nolodCheckBox";
            this.nolodCheckBox.Size = new System.Drawing.Size(104, 16);
            this.nolodCheckBox.TabIndex = 0;
            this.nolodCheckBox.Text = "$nolod";
            // 
            // groupBox9
            // 
            this.groupBox9.Controls.Add(this.label9);
            this.groupBox9.Controls.Add(this.noPauseCheckBox);
            this.groupBox9.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox9.Location = new System.Drawing.Point(8, 8);
            this.groupBox9.Name = "groupBox9";
            this.groupBox9.Size = new System.Drawing.Size(464, 72);
            this.groupBox9.TabIndex = 0;
            this.groupBox9.TabStop = false;
            this.groupBox9.Text = "Vtex Compile Options";
            // 
            // label9
            // 
            this.label9.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label9.Location = new System.Drawing.Point(16, 16);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(408, 16);
            this.label9.TabIndex = 1;
            this.label9.Text = "The  option below can be used by vtex in the compile process.";
            // 
            // noPauseCheckBox
            // 
            this.noPauseCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.noPauseCheckBox.Location = new System.Drawing.Point(16, 40);
            this.noPauseCheckBox.Name = "noPauseCheckBox";
            this.noPauseCheckBox.Size = new System.Drawing.Size(136, 16);
            this.noPauseCheckBox.TabIndex = 0;
            this.noPauseCheckBox.Text = "No Pause";
            // 
            // groupBox5
            // 
            this.groupBox5.Controls.Add(this.templateLoadButton);
            this.groupBox5.Controls.Add(this.templateComboBox);
            this.groupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox5.Location = new System.Drawing.Point(8, 552);
            this.groupBox5.Name = "groupBox5";
            this.groupBox5.Size = new System.Drawing.Size(256, 48);
            this.groupBox5.TabIndex = 3;
            this.groupBox5.TabStop = false;
            this.groupBox5.Text = "Templates";
            // 
            // templateLoadButton
            // 
            this.templateLoadButton.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.templateLoadButton.Location = new System.Drawing.Point(192, 16);
            this.templateLoadButton.Name = "templateLoadButton";
            this.templateLoadButton.Size = new System.Drawing.Size(56, 20);
            this.templateLoadButton.TabIndex = 1;
            this.templateLoadButton.Text = "Load";
            this.templateLoadButton.Click += new System.EventHandler(this.templateLoadButton_Click);
            // 
            // templateComboBox
            // 
            this.templateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.templateComboBox.DropDownWidth = 250;
            this.templateComboBox.Location = new System.Drawing.Point(8, 16);
            this.templateComboBox.Name = "templateComboBox";
            this.templateComboBox.Size = new System.Drawing.Size(176, 21);
            this.templateComboBox.TabIndex = 0;
            // 
            // groupBox6
            // 
            this.groupBox6.Controls.Add(this.goButton);
            this.groupBox6.Controls.Add(this.clearFormButton);
            this.groupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox6.Location = new System.Drawing.Point(272, 552);
            this.groupBox6.Name = "groupBox6";
            this.groupBox6.Size = new System.Drawing.Size(224, 48);
            this.groupBox6.TabIndex = 4;
            this.groupBox6.TabStop = false;
            this.groupBox6.Text = "Compile";
            // 
            // goButton
            // 
            this.goButton.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.goButton.Location = new System.Drawing.Point(120, 16);
            this.goButton.Name = "goButton";
            this.goButton.Size = new System.Drawing.Size(96, 20);
            this.goButton.TabIndex = 1;
            this.goButton.Text = "Go";
            this.goButton.Click += new System.EventHandler(this.goButton_Click);
            // 
            // clearFormButton
            // 
            this.clearFormButton.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.clearFormButton.Location = new System.Drawing.Point(8, 16);
            this.clearFormButton.Name = "clearFormButton";
            this.clearFormButton.Size = new System.Drawing.Size(96, 20);
            this.clearFormButton.TabIndex = 0;
            this.clearFormButton.Text = "Clear Form";
            this.clearFormButton.Click += new System.EventHandler(this.clearFormButton_Click);
            // 
            // Form1
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 14);
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(504, 609);
            this.Controls.Add(this.groupBox6);
            this.Controls.Add(this.groupBox5);
            this.Controls.Add(this.tabControl1);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.logoBox);
            this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Menu = this.mainMenu1;
            this.Name = "Form1";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "vmtCREATE";
            this.Load += new System.EventHandler(this.Form1_Load);
            this.groupBox1.ResumeLayout(false);
            this.tabControl1.ResumeLayout(false);
            this.sOp.ResumeLayout(false);
            this.groupBox4.ResumeLayout(false);
            this.groupBox3.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.aOp.ResumeLayout(false);
            this.groupBox11.ResumeLayout(false);
            this.groupBox8.ResumeLayout(false);
            this.groupBox7.ResumeLayout(false);
            this.cOp.ResumeLayout(false);
            this.groupBox10.ResumeLayout(false);
            this.groupBox9.ResumeLayout(false);
            this.groupBox5.ResumeLayout(false);
            this.groupBox6.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion

		#region Functions and Events

		private void ClearForm()
        {
            baseTextureBox.Clear();
            baseTexture2Box.Clear();
            surfaceProp2Combo.ResetText();
            keywordsBox.Clear();
            shaderComboBox.Text = "lightmappedgeneric";
            surfacePropComboBox.ResetText();
            param1a.ResetText();
            param2a.ResetText();
            param3a.ResetText();
            param4a.ResetText();
            param5a.ResetText();
            param6a.ResetText();
            param7a.ResetText();
            param8a.ResetText();
            param9a.ResetText();
            param10a.ResetText();
            param1b.Clear();
            param2b.Clear();
            param3b.Clear();
            param4b.Clear();
            param5b.Clear();
            param6b.Clear();
            param7b.Clear();
            param8b.Clear();
            param9b.Clear();
            param10b.Clear();
            templateNameBox.Clear();
            templateDescriptionBox.Clear();
            additiveCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            alphaCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            envMapConCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            envMapSatCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            decalCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            halfLambertCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            modelCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            multiPassCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            noCullCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            noDecalCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            noLodCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            noFullCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            selfIlumCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            translucentCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            vertexAlphaCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            vertexColorCheck.CheckState = System.Windows.Forms.CheckState.Unchecked;
            nolodCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            nomipCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            clampsCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            clamptCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            skyboxCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            nocompressCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            noniceCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            dxt5CheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
        }

		private string NewFilePath(string path)
        {
            string newpath = "";
            char[] delim = ".".ToCharArray();
            if (path.Length != 0)
            {
                int loc = path.IndexOf("materials");
                string first = path.Substring(loc + 10);
                string second = first.Replace(@"\", @"/");
                newpath = second.Split(delim)[0];
            }
            return newpath;
        }

		private string NewFilePathVmt(string path)
        {
            string newpath = "";
            char[] delim = ".".ToCharArray();
            if (path.Length != 0)
            {
                int loc = path.IndexOf("materials");
                string first = path.Substring(loc + 11);
                newpath = first.Split(delim)[0];
            }
            return newpath;
        }

		private void BlendedVmt()
        {
            blendedVmtCheckBox.CheckState = System.Windows.Forms.CheckState.Checked;
            vtfVmtCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            vtfCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            vmtCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            baseTexture2Box.ReadOnly = false;
            surfaceProp2Combo.Enabled = true;
            keywordsBox.ReadOnly = false;
            shaderComboBox.Enabled = true;
            surfacePropComboBox.Enabled = true;
            param1a.Enabled = true;
            param2a.Enabled = true;
            param3a.Enabled = true;
            param4a.Enabled = true;
            param5a.Enabled = true;
            param6a.Enabled = true;
            param7a.Enabled = true;
            param8a.Enabled = true;
            param9a.Enabled = true;
            param10a.Enabled = true;
            param1b.ReadOnly = false;
            param2b.ReadOnly = false;
            param3b.ReadOnly = false;
            param4b.ReadOnly = false;
            param5b.ReadOnly = false;
            param6b.ReadOnly = false;
            param7b.ReadOnly = false;
            param8b.ReadOnly = false;
            param9b.ReadOnly = false;
            param10b.ReadOnly = false;
            additiveCheck.Enabled = true;
            alphaCheck.Enabled = true;
            envMapConCheck.Enabled = true;
            envMapSatCheck.Enabled = true;
            decalCheck.Enabled = true;
            halfLambertCheck.Enabled = true;
            modelCheck.Enabled = true;
            multiPassCheck.Enabled = true;
            noCullCheck.Enabled = true;
            noDecalCheck.Enabled = true;
            noLodCheck.Enabled = true;
            noFullCheck.Enabled = true;
            selfIlumCheck.Enabled = true;
            translucentCheck.Enabled = true;
            vertexAlphaCheck.Enabled = true;
            vertexColorCheck.Enabled = true;
            openFile1.Enabled = true;
            openFile2.Enabled = true;
            openFile3.Enabled = true;
            openFile4.Enabled = true;
            openFile5.Enabled = true;
            openFile6.Enabled = true;
            openFile7.Enabled = true;
            openFile8.Enabled = true;
            openFile9.Enabled = true;
            openFile10.Enabled = true;
            openBaseTexture2.Enabled = true;
            baseTextureBox.Clear();
            compileDir = "";
        }

		private void VtfVmt()
        {
            vtfVmtCheckBox.CheckState = System.Windows.Forms.CheckState.Checked;
            vtfCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            blendedVmtCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            vmtCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            keywordsBox.ReadOnly = false;
            shaderComboBox.Enabled = true;
            surfacePropComboBox.Enabled = true;
            param1a.Enabled = true;
            param2a.Enabled = true;
            param3a.Enabled = true;
            param4a.Enabled = true;
            param5a.Enabled = true;
            param6a.Enabled = true;
            param7a.Enabled = true;
            param8a.Enabled = true;
            param9a.Enabled = true;
            param10a.Enabled = true;
            param1b.ReadOnly = false;
            param2b.ReadOnly = false;
            param3b.ReadOnly = false;
            param4b.ReadOnly = false;
            param5b.ReadOnly = false;
            param6b.ReadOnly = false;
            param7b.ReadOnly = false;
            param8b.ReadOnly = false;
            param9b.ReadOnly = false;
            param10b.ReadOnly = false;
            additiveCheck.Enabled = true;
            alphaCheck.Enabled = true;
            envMapConCheck.Enabled = true;
            envMapSatCheck.Enabled = true;
            decalCheck.Enabled = true;
            halfLambertCheck.Enabled = true;
            modelCheck.Enabled = true;
            multiPassCheck.Enabled = true;
            noCullCheck.Enabled = true;
            noDecalCheck.Enabled = true;
            noLodCheck.Enabled = true;
            noFullCheck.Enabled = true;
            selfIlumCheck.Enabled = true;
            translucentCheck.Enabled = true;
            vertexAlphaCheck.Enabled = true;
            vertexColorCheck.Enabled = true;
            baseTexture2Box.ReadOnly = true;
            surfaceProp2Combo.Enabled = false;
            openFile1.Enabled = true;
            openFile2.Enabled = true;
            openFile3.Enabled = true;
            openFile4.Enabled = true;
            openFile5.Enabled = true;
            openFile6.Enabled = true;
            openFile7.Enabled = true;
            openFile8.Enabled = true;
            openFile9.Enabled = true;
            openFile10.Enabled = true;
            openBaseTexture2.Enabled = false;
            baseTexture2Box.Clear();
            surfaceProp2Combo.Text = "";
            baseTextureBox.Clear();
            compileDir = "";
        }

		private void Vmt()
        {
            vmtCheckBox.CheckState = System.Windows.Forms.CheckState.Checked;
            vtfVmtCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            vtfCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            blendedVmtCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            keywordsBox.ReadOnly = false;
            shaderComboBox.Enabled = true;
            surfacePropComboBox.Enabled = true;
            param1a.Enabled = true;
            param2a.Enabled = true;
            param3a.Enabled = true;
            param4a.Enabled = true;
            param5a.Enabled = true;
            param6a.Enabled = true;
            param7a.Enabled = true;
            param8a.Enabled = true;
            param9a.Enabled = true;
            param10a.Enabled = true;
            param1b.ReadOnly = false;
            param2b.ReadOnly = false;
            param3b.ReadOnly = false;
            param4b.ReadOnly = false;
            param5b.ReadOnly = false;
            param6b.ReadOnly = false;
            param7b.ReadOnly = false;
            param8b.ReadOnly = false;
            param9b.ReadOnly = false;
            param10b.ReadOnly = false;
            additiveCheck.Enabled = true;
            alphaCheck.Enabled = true;
            envMapConCheck.Enabled = true;
            envMapSatCheck.Enabled = true;
            decalCheck.Enabled = true;
            halfLambertCheck.Enabled = true;
            modelCheck.Enabled = true;
            multiPassCheck.Enabled = true;
            noCullCheck.Enabled = true;
            noDecalCheck.Enabled = true;
            noLodCheck.Enabled = true;
            noFullCheck.Enabled = true;
            selfIlumCheck.Enabled = true;
            translucentCheck.Enabled = true;
            vertexAlphaCheck.Enabled = true;
            vertexColorCheck.Enabled = true;
            baseTexture2Box.ReadOnly = true;
            surfaceProp2Combo.Enabled = false;
            openFile1.Enabled = true;
            openFile2.Enabled = true;
            openFile3.Enabled = true;
            openFile4.Enabled = true;
            openFile5.Enabled = true;
            openFile6.Enabled = true;
            openFile7.Enabled = true;
            openFile8.Enabled = true;
            openFile9.Enabled = true;
            openFile10.Enabled = true;
            openBaseTexture2.Enabled = false;
            baseTexture2Box.Clear();
            surfaceProp2Combo.Text = "";
            baseTextureBox.Clear();
            compileDir = "";
        }
		private void Vtf()
        {
            vtfCheckBox.CheckState = System.Windows.Forms.CheckState.Checked;
            vtfVmtCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            blendedVmtCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            vmtCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked;
            keywordsBox.ReadOnly = true;
            shaderComboBox.Enabled = false;
            surfacePropComboBox.Enabled = false;
            param1a.Enabled = false;
            param2a.Enabled = false;
            param3a.Enabled = false;
            param4a.Enabled = false;
            param5a.Enabled = false;
            param6a.Enabled = false;
            param7a.Enabled = false;
            param8a.Enabled = false;
            param9a.Enabled = false;
            param10a.Enabled = false;
            param1b.ReadOnly = true;
            param2b.ReadOnly = true;
            param3b.ReadOnly = true;
            param4b.ReadOnly = true;
            param5b.ReadOnly = true;
            param6b.ReadOnly = true;
            param7b.ReadOnly = true;
            param8b.ReadOnly = true;
            param9b.ReadOnly = true;
            param10b.ReadOnly = true;
            additiveCheck.Enabled = false;
            alphaCheck.Enabled = false;
            envMapConCheck.Enabled = false;
            envMapSatCheck.Enabled = false;
            decalCheck.Enabled = false;
            halfLambertCheck.Enabled = false;
            modelCheck.Enabled = false;
            multiPassCheck.Enabled = false;
            noCullCheck.Enabled = false;
            noDecalCheck.Enabled = false;
            noLodCheck.Enabled = false;
            noFullCheck.Enabled = false;
            selfIlumCheck.Enabled = false;
            translucentCheck.Enabled = false;
            vertexAlphaCheck.Enabled = false;
            vertexColorCheck.Enabled = false;
            baseTexture2Box.ReadOnly = true;
            surfaceProp2Combo.Enabled = false;
            openFile1.Enabled = false;
            openFile2.Enabled = false;
            openFile3.Enabled = false;
            openFile4.Enabled = false;
            openFile5.Enabled = false;
            openFile6.Enabled = false;
            openFile7.Enabled = false;
            openFile8.Enabled = false;
            openFile9.Enabled = false;
            openFile10.Enabled = false;
            openBaseTexture2.Enabled = false;
            baseTexture2Box.Clear();
            surfaceProp2Combo.Text = "";
            baseTextureBox.Clear();
            compileDir = "";
        }
		private void CompileTexture()
        {
            
            if (baseTextureBox.Text != null && baseTextureBox.Text.Length != 0)
            {
                vmtCore vtf = new vmtCore();
                vtf.SetMaterialPath(this.compileDir);
                vtf.SetBaseTexture(baseTextureBox.Text);
                if (noPauseCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                {
                    vtf.SetQuietCompile(1);
                }
                vtf.WriteVTF("vtf.bat");
                
                System.IO.FileStream vtfTextFileStream;
                System.IO.StreamWriter vtfTextFileWriter;
                string fullpath;
                char[] seperator = ".".ToCharArray();
                string[] vtfnames;

                vtfnames = baseTextureBox.Text.Split(seperator);
                fullpath = this.compileDir + @"\" + vtfnames[0] + ".txt";

                try
                {
                    vtfTextFileStream = new System.IO.FileStream(fullpath, System.IO.FileMode.Create);
                    vtfTextFileWriter = new System.IO.StreamWriter(vtfTextFileStream);

                    if (nolodCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        vtfTextFileWriter.WriteLine("\"nolod\" \"1\"");
                    }
                    if (nomipCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        vtfTextFileWriter.WriteLine("\"nomip\" \"1\"");
                    }
                    if (clampsCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        vtfTextFileWriter.WriteLine("\"clamps\" \"1\"");
                    }
                    if (clamptCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        vtfTextFileWriter.WriteLine("\"clampt\" \"1\"");
                    }
                    if (skyboxCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        vtfTextFileWriter.WriteLine("\"skybox\" \"1\"");
                    }
                    if (nocompressCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        vtfTextFileWriter.WriteLine("\"nocompress\" \"1\"");
                    }
                    if (noniceCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        vtfTextFileWriter.WriteLine("\"nonice\" \"1\"");
                    }
                    if (dxt5CheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        vtfTextFileWriter.WriteLine("\"dxt5\" \"1\"");
                    }
                    vtfTextFileWriter.Flush();
                    vtfTextFileWriter.Close();
                    vtfTextFileStream.Close();
                }
                catch (System.Exception xcp)
                {
                    System.Windows.Forms.MessageBox.Show(xcp.Message, "Error");
                }
                return;
            }
            System.Windows.Forms.MessageBox.Show("Ensure that you have selected a Shader and set the Base Texture field.", "Required Fields Not Set");
        }
 

		private void openBaseTexture_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            baseTexture = new System.Windows.Forms.OpenFileDialog();
            if (blendedVmtCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                baseTexture.InitialDirectory = sMaterials;
                baseTexture.Filter = "VTF Files (*.vtf)|*.vtf";
            }
            if (vmtCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                baseTexture.InitialDirectory = sMaterials;
                baseTexture.Filter = "VTF Files (*.vtf)|*.vtf";
            }
            if (vtfCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                baseTexture.InitialDirectory = sMaterialSrc;
                baseTexture.Filter = "TGA Files (*.tga)|*.tga";
            }
            if (vtfVmtCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                baseTexture.InitialDirectory = sMaterialSrc;
                baseTexture.Filter = "TGA Files (*.tga)|*.tga";
            }
            if (baseTexture.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                // The Windows dialog moves the current directory to the chosen file's folder, which
                // compileDir takes; Mono's does not, so the move is made here.
                System.IO.Directory.SetCurrentDirectory(System.IO.Path.GetDirectoryName(baseTexture.FileName));
                this.compileDir = System.IO.Directory.GetCurrentDirectory();
                baseTextureBox.Text = System.IO.Path.GetFileName(baseTexture.FileName);
            }
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void openFile1_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            file1 = new System.Windows.Forms.OpenFileDialog();
            file1.Filter = "VTF Files (*.vtf)|*.vtf";
            file1.InitialDirectory = this.sMaterials;
            if (file1.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                param1b.Text = NewFilePath(file1.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void openFile2_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            file2 = new System.Windows.Forms.OpenFileDialog();
            file2.Filter = "VTF Files (*.vtf)|*.vtf";
            file2.InitialDirectory = this.sMaterials;
            if (file2.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                param2b.Text = NewFilePath(file2.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void openFile3_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            file3 = new System.Windows.Forms.OpenFileDialog();
            file3.Filter = "VTF Files (*.vtf)|*.vtf";
            file3.InitialDirectory = this.sMaterials;
            if (file3.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                param3b.Text = NewFilePath(file3.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void openFile4_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            file4 = new System.Windows.Forms.OpenFileDialog();
            file4.Filter = "VTF Files (*.vtf)|*.vtf";
            file4.InitialDirectory = this.sMaterials;
            if (file4.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                param4b.Text = NewFilePath(file4.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void openFile5_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            file5 = new System.Windows.Forms.OpenFileDialog();
            file5.Filter = "VTF Files (*.vtf)|*.vtf";
            file5.InitialDirectory = this.sMaterials;
            if (file5.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                param5b.Text = NewFilePath(file5.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void openFile6_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            file6 = new System.Windows.Forms.OpenFileDialog();
            file6.Filter = "VTF Files (*.vtf)|*.vtf";
            file6.InitialDirectory = this.sMaterials;
            if (file6.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                param6b.Text = NewFilePath(file6.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void openFile7_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            file7 = new System.Windows.Forms.OpenFileDialog();
            file7.Filter = "VTF Files (*.vtf)|*.vtf";
            file7.InitialDirectory = this.sMaterials;
            if (file7.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                param7b.Text = NewFilePath(file7.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void openFile8_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            file8 = new System.Windows.Forms.OpenFileDialog();
            file8.Filter = "VTF Files (*.vtf)|*.vtf";
            file8.InitialDirectory = this.sMaterials;
            if (file8.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                param8b.Text = NewFilePath(file8.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void openFile9_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            file9 = new System.Windows.Forms.OpenFileDialog();
            file9.Filter = "VTF Files (*.vtf)|*.vtf";
            file9.InitialDirectory = this.sMaterials;
            if (file9.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                param9b.Text = NewFilePath(file9.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void openFile10_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            file10 = new System.Windows.Forms.OpenFileDialog();
            file10.Filter = "VTF Files (*.vtf)|*.vtf";
            file10.InitialDirectory = this.sMaterials;
            if (file10.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                param10b.Text = NewFilePath(file10.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void clearFormButton_Click(object sender, System.EventArgs e)
        {
            ClearForm();
        }

		private void openBaseTexture2_Click(object sender, System.EventArgs e)
        {
            string curDir = System.IO.Directory.GetCurrentDirectory();
            baseTexture2 = new System.Windows.Forms.OpenFileDialog();
            if (blendedVmtCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                baseTexture2.InitialDirectory = sMaterials;
                baseTexture2.Filter = "VTF Files (*.vtf)|*.vtf";
            }
            if (vmtCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                baseTexture2.InitialDirectory = sMaterials;
                baseTexture2.Filter = "VTF Files (*.vtf)|*.vtf";
            }
            if (vtfCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                baseTexture2.InitialDirectory = sMaterialSrc;
                baseTexture2.Filter = "TGA Files (*.tga)|*.tga";
            }
            if (vtfVmtCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                baseTexture2.InitialDirectory = sMaterialSrc;
                baseTexture2.Filter = "TGA Files (*.tga)|*.tga";
            }
            if (baseTexture2.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                baseTexture2Box.Text = System.IO.Path.GetFileName(baseTexture2.FileName);
            System.IO.Directory.SetCurrentDirectory(curDir);
        }

		private void TemplateSaveButton_Click(object sender, System.EventArgs e)
        {
            string templateName = templateNameBox.Text;
            string templateDesc = templateDescriptionBox.Text;
            string templatePath = "Templates\\";
            string ext = ".xml";
            if (templateName.Length != 0)
            {
                string FullPath;
                FullPath = templatePath + templateName + ext;

                string shaderType = shaderComboBox.Text;
                string surfaceProp = surfacePropComboBox.Text;
                string Keywords = keywordsBox.Text;
                string param1Type = param1a.Text;
                string param1Value = param1b.Text;
                string param2Type = param2a.Text;
                string param2Value = param2b.Text;
                string param3Type = param3a.Text;
                string param3Value = param3b.Text;
                string param4Type = param4a.Text;
                string param4Value = param4b.Text;
                string param5Type = param5a.Text;
                string param5Value = param5b.Text;
                string param6Type = param6a.Text;
                string param6Value = param6b.Text;
                string param7Type = param7a.Text;
                string param7Value = param7b.Text;
                string param8Type = param8a.Text;
                string param8Value = param8b.Text;
                string param9Type = param9a.Text;
                string param9Value = param9b.Text;
                string param10Type = param10a.Text;
                string param10Value = param10b.Text;
                string surfaceProp2 = surfaceProp2Combo.Text;
                if (shaderType.Length == 0)
                {
                    shaderType = "Empty";
                }
                if (surfaceProp.Length == 0)
                {
                    surfaceProp = "Empty";
                }
                if (Keywords.Length == 0)
                {
                    Keywords = "Empty";
                }
                if (param1Type.Length == 0)
                {
                    param1Type = "Empty";
                }
                if (param1Value.Length == 0)
                {
                    param1Value = "Empty";
                }
                if (param2Type.Length == 0)
                {
                    param2Type = "Empty";
                }
                if (param2Value.Length == 0)
                {
                    param2Value = "Empty";
                }
                if (param3Type.Length == 0)
                {
                    param3Type = "Empty";
                }
                if (param3Value.Length == 0)
                {
                    param3Value = "Empty";
                }
                if (param4Type.Length == 0)
                {
                    param4Type = "Empty";
                }
                if (param4Value.Length == 0)
                {
                    param4Value = "Empty";
                }
                if (param5Type.Length == 0)
                {
                    param5Type = "Empty";
                }
                if (param5Value.Length == 0)
                {
                    param5Value = "Empty";
                }
                if (param6Type.Length == 0)
                {
                    param6Type = "Empty";
                }
                if (param6Value.Length == 0)
                {
                    param6Value = "Empty";
                }
                if (param7Type.Length == 0)
                {
                    param7Type = "Empty";
                }
                if (param7Value.Length == 0)
                {
                    param7Value = "Empty";
                }
                if (param8Type.Length == 0)
                {
                    param8Type = "Empty";
                }
                if (param8Value.Length == 0)
                {
                    param8Value = "Empty";
                }
                if (param9Type.Length == 0)
                {
                    param9Type = "Empty";
                }
                if (param9Value.Length == 0)
                {
                    param9Value = "Empty";
                }
                if (param10Type.Length == 0)
                {
                    param10Type = "Empty";
                }
                if (param10Value.Length == 0)
                {
                    param10Value = "Empty";
                }
                if (surfaceProp2.Length == 0)
                {
                    surfaceProp2 = "Empty";
                }
                try
                {
                    System.Xml.XmlTextWriter xmlTW = new System.Xml.XmlTextWriter(FullPath, null);
                    xmlTW.Formatting = System.Xml.Formatting.Indented;
                    xmlTW.Indentation = 3;
                    xmlTW.WriteStartDocument();
                    xmlTW.WriteStartElement(templateName);
                    xmlTW.WriteComment(templateDesc);

                    xmlTW.WriteStartElement("Template");

                    xmlTW.WriteStartElement("Shader");
                    xmlTW.WriteString(shaderType);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("SurfaceProp");
                    xmlTW.WriteString(surfaceProp);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("KeyWords");
                    xmlTW.WriteString(Keywords);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param1a");
                    xmlTW.WriteString(param1Type);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param1b");
                    xmlTW.WriteString(param1Value);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param2a");
                    xmlTW.WriteString(param2Type);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param2b");
                    xmlTW.WriteString(param2Value);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param3a");
                    xmlTW.WriteString(param3Type);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param3b");
                    xmlTW.WriteString(param3Value);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param4a");
                    xmlTW.WriteString(param4Type);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param4b");
                    xmlTW.WriteString(param4Value);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param5a");
                    xmlTW.WriteString(param5Type);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param5b");
                    xmlTW.WriteString(param5Value);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param6a");
                    xmlTW.WriteString(param6Type);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param6b");
                    xmlTW.WriteString(param6Value);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param7a");
                    xmlTW.WriteString(param7Type);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param7b");
                    xmlTW.WriteString(param7Value);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param8a");
                    xmlTW.WriteString(param8Type);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param8b");
                    xmlTW.WriteString(param8Value);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param9a");
                    xmlTW.WriteString(param9Type);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param9b");
                    xmlTW.WriteString(param9Value);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param10a");
                    xmlTW.WriteString(param10Type);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Param10b");
                    xmlTW.WriteString(param10Value);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Additive");
                    if (additiveCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("AlphaTest");
                    if (alphaCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("EnvMapContrast");
                    if (envMapConCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("EnvMapSaturation");
                    if (envMapSatCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Decal");
                    if (decalCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("HalfLambert");
                    if (halfLambertCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Model");
                    if (modelCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("MultiPass");
                    if (multiPassCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("NoCull");
                    if (noCullCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("NoDecal");
                    if (noDecalCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("NoLod");
                    if (noLodCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("NoFullbright");
                    if (noFullCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("SelfIlum");
                    if (selfIlumCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("Translucent");
                    if (translucentCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("VertexAlpha");
                    if (vertexAlphaCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("VertexColor");
                    if (vertexColorCheck.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("BlendedVmt");
                    if (blendedVmtCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                    {
                        xmlTW.WriteString("True");
                    }
                    else
                    {
                        xmlTW.WriteString("False");
                    }
                    xmlTW.WriteEndElement();

                    xmlTW.WriteStartElement("SurfaceProp2");
                    xmlTW.WriteString(surfaceProp2);
                    xmlTW.WriteEndElement();

                    xmlTW.WriteEndDocument();
                    xmlTW.Flush();
                    xmlTW.Close();
                    System.Windows.Forms.MessageBox.Show("Your template has been saved.", "Template Saved");

                    try
                    {
                        templateComboBox.Items.Clear();
                        templateComboBox.Text = "";
                        System.IO.DirectoryInfo dirInfo = new System.IO.DirectoryInfo(@"Templates");
                        templates = dirInfo.GetFiles();
                        templateComboBox.Items.AddRange(templates);
                    }
                    catch (System.Exception xcp)
                    {
                        System.Windows.Forms.MessageBox.Show(xcp.Message, "Error");
                    }
                    templateDescriptionBox.Clear();
                    templateNameBox.Clear();
                }
                catch (System.Exception xcpx)
                {
                    System.Windows.Forms.MessageBox.Show(xcpx.Message, "XML Error");
                }
                return;
            }
            System.Windows.Forms.MessageBox.Show("You must enter a name for this template", "Save Error");
        }

		private void menuExit_Click(object sender, System.EventArgs e)
        {
            System.Windows.Forms.Application.Exit();
        }

		private void menuMod_Click(object sender, System.EventArgs e)
        {
            ModSetup newMod = new ModSetup();
            newMod.ShowDialog();
            LoadModSetup();
        }

		private void menuEditor_Click(object sender, System.EventArgs e)
        {
            Editor newEd = new Editor();
            newEd.ShowDialog();
        }

		private void menuAbout_Click(object sender, System.EventArgs e)
        {
            about newAbout = new about();
            newAbout.ShowDialog();
        }

		private void menuMainPage_Click(object sender, System.EventArgs e)
        {
            System.Diagnostics.Process.Start("http://developer.valvesoftware.com");
        }

		private void menuMaterials_Click(object sender, System.EventArgs e)
        {
            System.Diagnostics.Process.Start("http://developer.valvesoftware.com/wiki/Category:Material_System");
        }

		private void vtfCheckBox_Click(object sender, System.EventArgs e)
        {
            Vtf();
        }

		private void vmtCheckBox_Click(object sender, System.EventArgs e)
        {
            Vmt();
        }

		private void vtfVmtCheckBox_Click(object sender, System.EventArgs e)
        {
            VtfVmt();
        }

		private void blendedVmtCheckBox_Click(object sender, System.EventArgs e)
        {
            BlendedVmt();
        }
		#endregion

	}
}

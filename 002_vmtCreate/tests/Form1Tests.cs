/*
 * Drives Form1 through FormDriver in the way a user would, setting private controls by reflection,
 * invoking handlers and answering message boxes. Each test gets a fresh temporary folder as its
 * working folder and a new form, then checks the files written there or the dialog captions
 * returned by Answer. Dispose restores the working folder, disposes the form and deletes the
 * temporary folder. The Mod Setup test also writes the registry and puts back the values it found
 * there.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using vmtCreate;
using Xunit;

public class Form1Tests : IDisposable
{
	/// <summary>
	/// Field initializers run before the constructor body, so the temporary folder exists and the
	/// original working folder is recorded before the folder is changed.
	/// </summary>
	readonly string root = FormDriver.TempFolder();
	readonly string cwd = Directory.GetCurrentDirectory();
	readonly FormDriver form = new FormDriver(new Form1());

	// vtf.bat and the Templates folder are relative to the working folder, as for the program.
	public Form1Tests() { Directory.SetCurrentDirectory(root); }

	/// <summary>
	/// The working folder is moved off root before root is deleted.
	/// </summary>
	public void Dispose()
	{
		Directory.SetCurrentDirectory(cwd);
		form.Dispose();
		Directory.Delete(root, true);
	}

	string Folder(params string[] parts)
	{
		// For example, Folder("materials", "walls") creates and returns root\materials\walls.
		string folder = Path.Combine(root, Path.Combine(parts));
		Directory.CreateDirectory(folder);
		return folder;
	}

	/// <summary>Picks a texture as openBaseTexture_Click leaves it: name in the box, folder in compileDir.</summary>
	void ChooseTexture(string folder, string name)
	{
		form.Set("compileDir", folder);
		form.Get<TextBox>("baseTextureBox").Text = name;
	}

	[Fact]
	public void GoInVmtModeWritesTheMaterialNextToTheTexture()
	{
		string walls = Folder("materials", "walls");
		form.Click("vmtCheckBox_Click");
		form.Get<ComboBox>("shaderComboBox").Text = "lightmappedgeneric";
		ChooseTexture(walls, "brick.vtf");
		form.Get<ComboBox>("surfacePropComboBox").Text = "brick";
		form.Get<TextBox>("keywordsBox").Text = "wall";
		form.Get<ComboBox>("param1a").Text = "$bumpmap";
		form.Get<TextBox>("param1b").Text = "walls/brick_normal";
		form.Get<CheckBox>("alphaCheck").Checked = true;

		form.Click("goButton_Click");

		// The lines appear in a fixed order: shader, base texture, surface property, parameters,
		// flags, and keywords last.
		Assert.Equal(new[] {
			"\"lightmappedgeneric\"", "{",
			"\t\"$basetexture\" \"walls/brick\"",
			"\t\"$surfaceprop\" \"brick\"",
			"\t\"$bumpmap\" \"walls/brick_normal\"",
			"\t\"$alphatest\" 1",
			"\t\"$keywords\" \"wall\"",
			"}" }, File.ReadAllLines(Path.Combine(walls, "brick.vmt")));
	}

	[Fact]
	public void GoInVtfModeWritesTheBatchFileAndTheTextureOptions()
	{
		string walls = Folder("materialsrc", "walls");
		form.Click("vtfCheckBox_Click");
		ChooseTexture(walls, "brick.tga");
		form.Get<CheckBox>("noPauseCheckBox").Checked = true;
		form.Get<CheckBox>("nomipCheckBox").Checked = true;
		form.Get<CheckBox>("clampsCheckBox").Checked = true;

		form.Click("goButton_Click");

		// vtf.bat lands in root because root is the working folder, while the options file
		// brick.txt sits next to the texture.
		Assert.Equal(new[] { "@echo off", "vtex.exe -nopause \"" + walls + "\\brick.tga\"" }, File.ReadAllLines(Path.Combine(root, "vtf.bat")));
		Assert.Equal(new[] { "\"nomip\" \"1\"", "\"clamps\" \"1\"" }, File.ReadAllLines(Path.Combine(walls, "brick.txt")));
	}

	[Fact]
	public void GoInVtfVmtModeWritesTheMaterialUnderMaterials()
	{
		string walls = Folder("materialsrc", "walls");
		// sMaterials is set directly, so the material path does not depend on saved Mod Setup
		// folders.
		form.Set("sMaterials", Path.Combine(root, "materials"));
		form.Click("vtfVmtCheckBox_Click");
		form.Get<ComboBox>("shaderComboBox").Text = "vertexlitgeneric";
		ChooseTexture(walls, "brick.tga");

		form.Click("goButton_Click");

		Assert.Equal(new[] { "\"vertexlitgeneric\"", "{", "\t\"$basetexture\" \"walls/brick\"", "}" },
			File.ReadAllLines(Path.Combine(root, "materials", "walls", "brick.vmt")));
	}

	[Fact]
	public void GoInBlendedModeWritesBothTexturesFromTheirBoxesAndSurfaceProps()
	{
		string nature = Folder("materials", "nature");
		form.Click("blendedVmtCheckBox_Click");
		form.Get<ComboBox>("shaderComboBox").Text = "worldvertextransition";
		ChooseTexture(nature, "grass.vtf");
		form.Get<ComboBox>("surfacePropComboBox").Text = "grass";
		// Browsed as mud.vtf, then edited in the box.
		form.Set("baseTexture2", new OpenFileDialog { FileName = Path.Combine(nature, "mud.vtf") });
		form.Get<TextBox>("baseTexture2Box").Text = "dirt.vtf";
		form.Get<ComboBox>("surfaceProp2Combo").Text = "dirt";

		form.Click("goButton_Click");

		Assert.Equal(new[] {
			"\"worldvertextransition\"", "{",
			"\t\"$basetexture\" \"nature/grass\"",
			"\t\"$basetexture2\" \"nature/dirt\"",
			"\t\"$surfaceprop\" \"grass\"",
			"\t\"$surfaceprop2\" \"dirt\"",
			"}" }, File.ReadAllLines(Path.Combine(nature, "grass.vmt")));
	}

	[Fact]
	public void GoWithoutABaseTextureSaysTheRequiredFieldsAreNotSet()
	{
		form.Click("vmtCheckBox_Click");
		form.Get<ComboBox>("shaderComboBox").Text = "lightmappedgeneric";
		form.Set("compileDir", root);

		// Answer returns the caption of each modal window it closed, and no file may be written.
		Assert.Equal("Required Fields Not Set;", FormDriver.Answer(() => form.Click("goButton_Click")));
		Assert.Empty(Directory.GetFiles(root));
	}

	[Fact]
	public void ATemplateSavedAndLoadedBringsBackEveryField()
	{
		Folder("Templates");
		form.Click("blendedVmtCheckBox_Click");
		form.Get<ComboBox>("shaderComboBox").Text = "worldvertextransition";
		form.Get<ComboBox>("surfacePropComboBox").Text = "grass";
		form.Get<ComboBox>("surfaceProp2Combo").Text = "dirt";
		form.Get<TextBox>("keywordsBox").Text = "nature";
		form.Get<ComboBox>("param10a").Text = "$detailscale";
		form.Get<TextBox>("param10b").Text = "4";
		form.Get<CheckBox>("translucentCheck").Checked = true;
		form.Get<TextBox>("templateNameBox").Text = "Ground";

		Assert.Equal("Template Saved;", FormDriver.Answer(() => form.Click("TemplateSaveButton_Click")));
		form.Click("clearFormButton_Click");
		form.Click("vmtCheckBox_Click");
		ComboBox templates = form.Get<ComboBox>("templateComboBox");
		// Index 0 is the only entry, because the Templates folder was created empty before the
		// save.
		templates.SelectedIndex = 0;
		form.Click("templateLoadButton_Click");

		Assert.EndsWith("Ground.xml", templates.Text);
		Assert.True(form.Get<CheckBox>("blendedVmtCheckBox").Checked);
		Assert.Equal("worldvertextransition", form.Get<ComboBox>("shaderComboBox").Text);
		Assert.Equal("grass", form.Get<ComboBox>("surfacePropComboBox").Text);
		Assert.Equal("dirt", form.Get<ComboBox>("surfaceProp2Combo").Text);
		Assert.Equal("nature", form.Get<TextBox>("keywordsBox").Text);
		// param1a was saved as the "Empty" marker and must load back as blank.
		Assert.Equal("", form.Get<ComboBox>("param1a").Text);
		Assert.Equal("$detailscale", form.Get<ComboBox>("param10a").Text);
		Assert.Equal("4", form.Get<TextBox>("param10b").Text);
		Assert.True(form.Get<CheckBox>("translucentCheck").Checked);
		Assert.False(form.Get<CheckBox>("additiveCheck").Checked);
	}

	[Fact]
	public void OpenEditorAfterVmtCreationShowsTheNewMaterial()
	{
		form.Click("vmtCheckBox_Click");
		form.Get<ComboBox>("shaderComboBox").Text = "lightmappedgeneric";
		ChooseTexture(Folder("materials", "walls"), "brick.vtf");
		form.Get<CheckBox>("edOptionCheckBox").Checked = true;

		// The editor dialog is closed by Answer, and its caption names the new material.
		Assert.Equal("VMT Editor - brick.vmt;", FormDriver.Answer(() => form.Click("goButton_Click")));
	}

	[Fact]
	public void ToolsEditorOpensAMaterialAndSavesAChange()
	{
		string vmt = Path.Combine(Folder("materials"), "brick.vmt");
		File.WriteAllText(vmt, "\"lightmappedgeneric\"\r\n{\r\n}\r\n");
		FormDriver editor = null;

		FormDriver.Answer(() => form.Click("menuEditor_Click"), open =>
		{
			// Windows arrive in this order: the Editor, then its open dialog, then the Editor
			// again on later ticks; editor has already been set before the file dialog appears.
			if (!(open is Editor))
				FormDriver.FileName(editor.Get<OpenFileDialog>("openVmt"), vmt)(open);
			else if (editor == null)
			{
				editor = new FormDriver(open);
				// BeginInvoke queues the open so it runs inside the editor's own message loop,
				// after this tick returns.
				open.BeginInvoke((Action)(() => editor.Click("menuOpen_Click")));
			}
			else if (editor.Get<TextBox>("textBox").Text.Length != 0)
			{
				editor.Get<TextBox>("textBox").Text = editor.Get<TextBox>("textBox").Text.Replace("lightmappedgeneric", "vertexlitgeneric");
				editor.Click("menuSave_Click");
				open.Close();
			}
		});

		Assert.Equal("\"vertexlitgeneric\"\r\n{\r\n}\r\n", File.ReadAllText(vmt));
	}

	[Fact]
	public void TheTemplateListShowsTheTemplatesNamesAtStartAndAfterASave()
	{
		File.WriteAllText(Path.Combine(Folder("Templates"), "Default.xml"), "<template />");
		// Constructing the form does not raise Load, so the handler is invoked directly.
		form.Click("Form1_Load");
		ComboBox templates = form.Get<ComboBox>("templateComboBox");
		Assert.Equal("Default.xml", templates.GetItemText(templates.Items[0]));

		form.Get<TextBox>("templateNameBox").Text = "Ground";
		FormDriver.Answer(() => form.Click("TemplateSaveButton_Click"));

		// Sorting the names removes any dependence on the order in which the saved template was
		// added.
		Assert.Equal(new[] { "Default.xml", "Ground.xml" }, templates.Items.Cast<object>().Select(templates.GetItemText).OrderBy(name => name));
	}

	[Fact]
	public void ModSetupFoldersAreSavedAndTakenByTheForm()
	{
		// The current registry values are recorded so the finally block can put them back.
		string savedSrc = ModSetupFolder("MaterialSrc"), saved = ModSetupFolder("Materials");
		Folder("Templates");
		try
		{
			using (var setup = new FormDriver(new ModSetup()))
			{
				setup.Get<TextBox>("materialSrcDirBox").Text = Path.Combine(root, "materialsrc");
				setup.Get<TextBox>("materialsDirBox").Text = Path.Combine(root, "materials");
				// Folder browses that are cancelled keep the typed folders.
				FormDriver.Answer(() => setup.Click("materialSrcButton_Click"));
				FormDriver.Answer(() => setup.Click("materialsButton_Click"));
				setup.Click("okButton_Click");
			}
			form.Click("Form1_Load");

			Assert.Equal(Path.Combine(root, "materialsrc"), form.Get<string>("sMaterialSrc"));
			Assert.Equal(Path.Combine(root, "materials"), form.Get<string>("sMaterials"));
			using (var setup = new FormDriver(new ModSetup()))
			{
				setup.Click("ModSetup_Load");
				Assert.Equal(Path.Combine(root, "materials"), setup.Get<TextBox>("materialsDirBox").Text);
			}
		}
		finally
		{
			using (var key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(@"Software\vmtCreate"))
			{
				key.SetValue("MaterialSrc", savedSrc);
				key.SetValue("Materials", saved);
			}
		}
	}

	/// <summary>
	/// GetFolder is private and static, so it is reached through reflection.
	/// </summary>
	static string ModSetupFolder(string name) =>
		(string)typeof(ModSetup).GetMethod("GetFolder", System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.NonPublic).Invoke(null, new object[] { name });
}

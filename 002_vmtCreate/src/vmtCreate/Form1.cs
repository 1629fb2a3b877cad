/*
 * Starts the program and handles the main form's load, go and template actions. On load,
 * LoadModSetup fills sMaterialSrc and sMaterials from Mod Setup, and every file in the Templates
 * folder is listed in the template box. goButton_Click collects the form's fields into a new
 * vmtCore and writes a material in the checked mode, or compiles a texture, using compileDir and
 * the base texture box to locate the file. templateLoadButton_Click reads a saved XML template
 * back into the same fields, with TemplateValue turning the "Empty" marker back into blank text.
 */
namespace vmtCreate
{
	public partial class Form1
	{
		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[System.STAThread]
		static void Main()
		{
			// Visual styles must be enabled before any control is created, so this comes before
			// the form is constructed.
			System.Windows.Forms.Application.EnableVisualStyles();
			// Run blocks until the main form closes, which ends the program.
			System.Windows.Forms.Application.Run(new Form1());
		}

		private void Form1_Load(object sender, System.EventArgs e)
        {
            LoadModSetup();
            try
            {
                // The relative path resolves against the current working folder, not the program's
                // folder; a missing folder throws, the message box shows the error, and the
                // template list stays empty.
                System.IO.DirectoryInfo dirInfo = new System.IO.DirectoryInfo(@"Templates");
                templates = dirInfo.GetFiles();
                // Items are FileInfo objects, so the box shows each file's Name (such as
                // "Default.xml") while templateLoadButton_Click can still cast the item and use
                // its FullName.
                templateComboBox.DisplayMember = "Name";
                templateComboBox.Items.AddRange(templates);
            }
            catch (System.Exception xcp)
            {
                System.Windows.Forms.MessageBox.Show(xcp.Message, "Error");
            }
        }

		/// <summary>
		/// Takes the folders that Mod Setup saved as the starting folders of the browse dialogs.
		/// </summary>
		private void LoadModSetup()
        {
            // sMaterials is also the root under which VTF/VMT mode writes its material.
            sMaterialSrc = ModSetup.GetFolder("MaterialSrc");
            sMaterials = ModSetup.GetFolder("Materials");
        }

		/// <summary>
		/// The VMT modes need a shader and a base texture. VMT and Blended VMT write the material
		/// next to the chosen texture; VTF/VMT writes it under the materials folder, at the place the
		/// texture's path holds under materialsrc, and then prepares the compile.
		/// </summary>
		private void goButton_Click(object sender, System.EventArgs e)
        {
            // VTF mode takes priority over the other modes and skips the required-field check
            // entirely.
            if (vtfCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                CompileTexture();
                return;
            }
            // With no mode checked, the click does nothing and shows no message.
            if (vmtCheckBox.CheckState != System.Windows.Forms.CheckState.Checked
                && vtfVmtCheckBox.CheckState != System.Windows.Forms.CheckState.Checked
                && blendedVmtCheckBox.CheckState != System.Windows.Forms.CheckState.Checked)
            {
                return;
            }
            // The field is reset on every click, so an earlier successful click cannot leave it
            // set.
            requiredFieldsSet = 0;
            // Only emptiness is checked, so whitespace-only text counts as set.
            if (shaderComboBox.Text.Length != 0 && baseTextureBox.Text.Length != 0)
            {
                requiredFieldsSet = 1;
            }
            if (requiredFieldsSet == 0)
            {
                System.Windows.Forms.MessageBox.Show("Ensure that you have selected a Shader and set the Base Texture field.", "Required Fields Not Set");
                return;
            }

            // compileDir holds the folder of the browsed texture and the box holds only its name,
            // e.g. "...\materials\walls" and "brick.vtf".
            string texturePath = this.compileDir + @"\" + baseTextureBox.Text;
            string vmtPath;
            // A new vmtCore on each click means nothing carries over from a previous material.
            vmtCore vmt = new vmtCore();
            vmt.SetShader(shaderComboBox.Text);
            vmt.SetSurfaceProp(surfacePropComboBox.Text);
            vmt.SetKeyWords(keywordsBox.Text);
            // Each pair is a key (a) and its value (b); vmtCore leaves out a pair whose value is
            // empty.
            vmt.SetP1a(param1a.Text);
            vmt.SetP1b(param1b.Text);
            vmt.SetP2a(param2a.Text);
            vmt.SetP2b(param2b.Text);
            vmt.SetP3a(param3a.Text);
            vmt.SetP3b(param3b.Text);
            vmt.SetP4a(param4a.Text);
            vmt.SetP4b(param4b.Text);
            vmt.SetP5a(param5a.Text);
            vmt.SetP5b(param5b.Text);
            vmt.SetP6a(param6a.Text);
            vmt.SetP6b(param6b.Text);
            vmt.SetP7a(param7a.Text);
            vmt.SetP7b(param7b.Text);
            vmt.SetP8a(param8a.Text);
            vmt.SetP8b(param8b.Text);
            vmt.SetP9a(param9a.Text);
            vmt.SetP9b(param9b.Text);
            vmt.SetP10a(param10a.Text);
            vmt.SetP10b(param10b.Text);
            // Flags are passed as 1 or 0; vmtCore writes a flag only when its value is exactly 1.
            vmt.SetAdditive(additiveCheck.Checked ? 1 : 0);
            vmt.SetAlpha(alphaCheck.Checked ? 1 : 0);
            vmt.SetDecal(decalCheck.Checked ? 1 : 0);
            vmt.SetEnvMapCon(envMapConCheck.Checked ? 1 : 0);
            vmt.SetEnvMapSat(envMapSatCheck.Checked ? 1 : 0);
            vmt.SetHalfLambert(halfLambertCheck.Checked ? 1 : 0);
            vmt.SetModel(modelCheck.Checked ? 1 : 0);
            vmt.SetMulitPass(multiPassCheck.Checked ? 1 : 0);
            vmt.SetNoCull(noCullCheck.Checked ? 1 : 0);
            vmt.SetNoDecal(noDecalCheck.Checked ? 1 : 0);
            vmt.SetNoFullbright(noFullCheck.Checked ? 1 : 0);
            vmt.SetNoLod(noLodCheck.Checked ? 1 : 0);
            vmt.SetSelfIllum(selfIlumCheck.Checked ? 1 : 0);
            vmt.SetTranslucent(translucentCheck.Checked ? 1 : 0);
            vmt.SetVertexAlpha(vertexAlphaCheck.Checked ? 1 : 0);
            vmt.SetVertexColor(vertexColorCheck.Checked ? 1 : 0);

            if (vtfVmtCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                // Example: compileDir "...\materialsrc\walls" with "brick.tga" gives
                // NewFilePathVmt "\walls\brick", so the material goes to sMaterials +
                // "\walls\brick.vmt".
                vmtPath = sMaterials + NewFilePathVmt(texturePath) + ".vmt";
                // The base texture is taken from the material's path under materials rather than
                // from the source texture under materialsrc; the example above yields
                // "walls/brick".
                vmt.SetBaseTexture(NewFilePath(vmtPath));
                // Creates any missing subfolders under materials; an existing folder is not an
                // error.
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(vmtPath));
                vmt.WriteVMT(vmtPath);
                // The texture compile runs only after the material has been written.
                CompileTexture();
            }
            else
            {
                // ChangeExtension turns "brick.vtf" into "brick.vmt", so the material sits beside
                // the texture in compileDir.
                vmtPath = this.compileDir + @"\" + System.IO.Path.ChangeExtension(baseTextureBox.Text, ".vmt");
                // NewFilePath turns "...\materials\walls\brick.vtf" into "walls/brick", the path
                // relative to materials without an extension.
                vmt.SetBaseTexture(NewFilePath(texturePath));
                if (blendedVmtCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
                {
                    if (baseTexture2Box.Text.Length != 0)
                    {
                        // The second texture comes from the box text, not from the file its browse
                        // dialog picked, and is taken from the same folder as the first texture.
                        vmt.SetBaseTexture2(NewFilePath(this.compileDir + @"\" + baseTexture2Box.Text));
                    }
                    // This is set even when empty, because vmtCore leaves empty optional keys out.
                    vmt.SetSurfaceProp2(surfaceProp2Combo.Text);
                    vmt.WriteBlendedVMT(vmtPath);
                }
                else
                {
                    vmt.WriteVMT(vmtPath);
                }
            }

            // This is reached in all three VMT modes, since VTF-only mode has already returned;
            // ShowDialog blocks until the editor closes.
            if (edOptionCheckBox.CheckState == System.Windows.Forms.CheckState.Checked)
            {
                Editor newEd = new Editor(vmtPath);
                newEd.ShowDialog();
            }
        }

		private void templateLoadButton_Click(object sender, System.EventArgs e)
        {
            // SelectedItem is null until a template has been chosen in the box.
            if (templateComboBox.SelectedItem == null)
            {
                System.Windows.Forms.MessageBox.Show("You must select a template to load", "Load Error");
                return;
            }
            try
            {
                System.Xml.XmlDocument xmlDoc = new System.Xml.XmlDocument();
                xmlDoc.Load(((System.IO.FileInfo)templateComboBox.SelectedItem).FullName);
                // The indexer returns the first child element named Template, or null; a missing
                // element or missing field throws, and the catch below reports it.
                System.Xml.XmlElement template = xmlDoc.DocumentElement["Template"];

                // Only the value "True" switches to blended mode; any other value leaves the
                // current mode as it is.
                if (template["BlendedVmt"].InnerText == "True")
                {
                    BlendedVmt();
                }
                shaderComboBox.Text = TemplateValue(template, "Shader");
                surfacePropComboBox.Text = TemplateValue(template, "SurfaceProp");
                keywordsBox.Text = TemplateValue(template, "KeyWords");
                param1a.Text = TemplateValue(template, "Param1a");
                param1b.Text = TemplateValue(template, "Param1b");
                param2a.Text = TemplateValue(template, "Param2a");
                param2b.Text = TemplateValue(template, "Param2b");
                param3a.Text = TemplateValue(template, "Param3a");
                param3b.Text = TemplateValue(template, "Param3b");
                param4a.Text = TemplateValue(template, "Param4a");
                param4b.Text = TemplateValue(template, "Param4b");
                param5a.Text = TemplateValue(template, "Param5a");
                param5b.Text = TemplateValue(template, "Param5b");
                param6a.Text = TemplateValue(template, "Param6a");
                param6b.Text = TemplateValue(template, "Param6b");
                param7a.Text = TemplateValue(template, "Param7a");
                param7b.Text = TemplateValue(template, "Param7b");
                param8a.Text = TemplateValue(template, "Param8a");
                param8b.Text = TemplateValue(template, "Param8b");
                param9a.Text = TemplateValue(template, "Param9a");
                param9b.Text = TemplateValue(template, "Param9b");
                param10a.Text = TemplateValue(template, "Param10a");
                param10b.Text = TemplateValue(template, "Param10b");
                surfaceProp2Combo.Text = TemplateValue(template, "SurfaceProp2");
                // The comparison is exact and case-sensitive: only "True" checks the box, and any
                // other text clears it.
                additiveCheck.Checked = template["Additive"].InnerText == "True";
                alphaCheck.Checked = template["AlphaTest"].InnerText == "True";
                envMapConCheck.Checked = template["EnvMapContrast"].InnerText == "True";
                envMapSatCheck.Checked = template["EnvMapSaturation"].InnerText == "True";
                decalCheck.Checked = template["Decal"].InnerText == "True";
                halfLambertCheck.Checked = template["HalfLambert"].InnerText == "True";
                modelCheck.Checked = template["Model"].InnerText == "True";
                multiPassCheck.Checked = template["MultiPass"].InnerText == "True";
                noCullCheck.Checked = template["NoCull"].InnerText == "True";
                noDecalCheck.Checked = template["NoDecal"].InnerText == "True";
                noLodCheck.Checked = template["NoLod"].InnerText == "True";
                noFullCheck.Checked = template["NoFullbright"].InnerText == "True";
                selfIlumCheck.Checked = template["SelfIlum"].InnerText == "True";
                translucentCheck.Checked = template["Translucent"].InnerText == "True";
                vertexAlphaCheck.Checked = template["VertexAlpha"].InnerText == "True";
                vertexColorCheck.Checked = template["VertexColor"].InnerText == "True";
            }
            catch (System.Exception xcp)
            {
                // Fields filled before the failing element keep their new values.
                System.Windows.Forms.MessageBox.Show(xcp.Message, "XML Error");
            }
        }

		/// <summary>
		/// TemplateSaveButton_Click writes "Empty" for a blank text field; it reads back as blank.
		/// </summary>
		private static string TemplateValue(System.Xml.XmlElement template, string name)
        {
            // A missing element makes the indexer return null, so this throws, and
            // templateLoadButton_Click catches it.
            string value = template[name].InnerText;
            // A field whose text really was "Empty" therefore loads back as blank.
            if (value == "Empty")
            {
                return "";
            }
            return value;
        }

		/// <summary>
		/// Opens the documentation that ships beside the program.
		/// </summary>
		private void menuDocs_Click(object sender, System.EventArgs e)
        {
            // The file is found through the program's own folder rather than the working folder,
            // and it opens with whatever program the system associates with .txt files.
            System.Diagnostics.Process.Start(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "vmtCreate.txt"));
        }

		/// <summary>
		/// Nothing to do on the click itself: goButton_Click reads the box when a VMT is written.
		/// </summary>
		private void edOptionCheckBox_Click(object sender, System.EventArgs e)
        {
        }
	}
}

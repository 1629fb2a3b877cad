/*
 * Collects the settings of one material in public fields, then writes them out as a text material
 * file and as a batch file that compiles its texture. Callers fill the fields through the one-line
 * setters, or directly since the fields are public, and then call WriteVMT or WriteVTF. The
 * writers read only the values held at the moment of the call. Empty strings and flags not equal
 * to 1 are left out of the material file, so a fresh object writes just the shader line, the
 * braces and an empty base texture. Write errors are shown in a message box rather than thrown.
 */
using System;
using System.IO;
using System.Windows.Forms; //MessageBox

/// <summary>
/// One instance holds one material, and nothing is reset between writes, so reusing it carries
/// every earlier value into the next file.
/// </summary>
public class vmtCore{

	public string matPathSet;
	public string shaderSet;
	public string baseTextureSet;
	public string baseTextureSet2;
	public string keywordSet;
	public string surfaceSet;
	public string surfaceSet2;
	/// <summary>
	/// Ten optional parameter pairs: each a field is written as the quoted key and its b field as
	/// the value, and a pair is written only when both halves are non-empty.
	/// </summary>
	public string p1aSet;
	public string p1bSet;
	public string p2aSet;
	public string p2bSet;
	public string p3aSet;
	public string p3bSet;
	public string p4aSet;
	public string p4bSet;
	public string p5aSet;
	public string p5bSet;
	public string p6aSet;
	public string p6bSet;
	public string p7aSet;
	public string p7bSet;
	public string p8aSet;
	public string p8bSet;
	public string p9aSet;
	public string p9bSet;
	public string p10aSet;
	public string p10bSet;
	/// <summary>
	/// WriteVMT writes a flag only when its value is exactly 1, so 0, 2 or -1 all leave it out;
	/// quietCompileSet is read only by WriteVTF.
	/// </summary>
	public int additiveSet;
	public int alphaSet;
	public int decalSet;
	public int envMapConSet;
	public int envMapSatSet;
	public int halfLambertSet;
	public int modelSet;
	public int multiPassSet;
	public int noCullSet;
	public int noDecalSet;
	public int noFullbrightSet;
	public int noLodSet;
	public int selfIllumSet;
	public int translucentSet;
	public int vertexAlphaSet;
	public int vertexColorSet;
	public int quietCompileSet;

	/// <summary>
	/// Starts every string at "" so the Length checks in WriteVMT work on a fresh object, and every
	/// flag at 0, which means off.
	/// </summary>
	public vmtCore() {

		matPathSet		= "";
		shaderSet		= "";
		baseTextureSet	= "";
		baseTextureSet2	= "";
		keywordSet		= "";
		surfaceSet		= "";
		surfaceSet2		= "";
		p1aSet			= "";
		p1bSet			= "";
		p2aSet			= "";
		p2bSet			= "";
		p3aSet			= "";
		p3bSet			= "";
		p4aSet			= "";
		p4bSet			= "";
		p5aSet			= "";
		p5bSet			= "";
		p6aSet			= "";
		p6bSet			= "";
		p7aSet			= "";
		p7bSet			= "";
		p8aSet			= "";
		p8bSet			= "";
		p9aSet			= "";
		p9bSet			= "";
		p10aSet			= "";
		p10bSet			= "";
		additiveSet		= 0;
		alphaSet		= 0;
		decalSet		= 0;
		envMapConSet	= 0;
		envMapSatSet	= 0;
		halfLambertSet	= 0;
		modelSet		= 0;
		multiPassSet	= 0;
		noCullSet		= 0;
		noDecalSet		= 0;
		noFullbrightSet	= 0;
		noLodSet		= 0;
		selfIllumSet	= 0;
		translucentSet	= 0;
		vertexAlphaSet	= 0;
		vertexColorSet	= 0;
		quietCompileSet	= 0;
	}

	/// <summary>
	/// Setters store their argument unchanged with no checks. A null stored here makes the matching
	/// Length test in WriteVMT throw, and its catch turns that into the error box.
	/// </summary>
	public void SetMaterialPath	(string matPath)	{ matPathSet		= matPath; }
	public void SetShader		(string shader)		{ shaderSet			= shader; }
	public void SetBaseTexture	(string texture)	{ baseTextureSet	= texture; }
	public void SetBaseTexture2	(string texture2)	{ baseTextureSet2	= texture2; }
	public void SetKeyWords		(string keywords)	{ keywordSet		= keywords; }
	public void SetSurfaceProp	(string surface)	{ surfaceSet		= surface; }
	public void SetSurfaceProp2	(string surface2)	{ surfaceSet2		= surface2; }
	public void SetP1a			(string param)		{ p1aSet			= param; }
	public void SetP1b			(string param)		{ p1bSet			= param; }
	public void SetP2a			(string param)		{ p2aSet			= param; }
	public void SetP2b			(string param)		{ p2bSet			= param; }
	public void SetP3a			(string param)		{ p3aSet			= param; }
	public void SetP3b			(string param)		{ p3bSet			= param; }
	public void SetP4a			(string param)		{ p4aSet			= param; }
	public void SetP4b			(string param)		{ p4bSet			= param; }
	public void SetP5a			(string param)		{ p5aSet			= param; }
	public void SetP5b			(string param)		{ p5bSet			= param; }
	public void SetP6a			(string param)		{ p6aSet			= param; }
	public void SetP6b			(string param)		{ p6bSet			= param; }
	public void SetP7a			(string param)		{ p7aSet			= param; }
	public void SetP7b			(string param)		{ p7bSet			= param; }
	public void SetP8a			(string param)		{ p8aSet			= param; }
	public void SetP8b			(string param)		{ p8bSet			= param; }
	public void SetP9a			(string param)		{ p9aSet			= param; }
	public void SetP9b			(string param)		{ p9bSet			= param; }
	public void SetP10a			(string param)		{ p10aSet			= param; }
	public void SetP10b			(string param)		{ p10bSet			= param; }
	public void SetAdditive		(int set)			{ additiveSet		= set; }
	public void SetAlpha		(int set)			{ alphaSet			= set; }
	public void SetDecal		(int set)			{ decalSet			= set; }
	public void SetEnvMapCon	(int set)			{ envMapConSet		= set; }
	public void SetEnvMapSat	(int set)			{ envMapSatSet		= set; }
	public void SetHalfLambert	(int set)			{ halfLambertSet	= set; }
	public void SetModel		(int set)			{ modelSet			= set; }
	public void SetMulitPass	(int set)			{ multiPassSet		= set; }
	public void SetNoCull		(int set)			{ noCullSet			= set; }
	public void SetNoDecal		(int set)			{ noDecalSet		= set; }
	public void SetNoFullbright	(int set)			{ noFullbrightSet	= set; }
	public void SetNoLod		(int set)			{ noLodSet			= set; }
	public void SetSelfIllum	(int set)			{ selfIllumSet		= set; }
	public void SetTranslucent	(int set)			{ translucentSet	= set; }
	public void SetVertexAlpha	(int set)			{ vertexAlphaSet	= set; }
	public void SetVertexColor	(int set)			{ vertexColorSet	= set; }
	public void SetQuietCompile	(int set)			{ quietCompileSet	= set; }


	/// <summary>
	/// Writes the material in a fixed order: shader name, opening brace, base texture, optional
	/// second texture and surface props, parameter pairs 1 to 10, flags, keywords, closing brace.
	/// Any failure from opening the file onward is caught and shown, not rethrown, so the caller
	/// cannot tell whether the file was written.
	/// </summary>
	public void WriteVMT(string vmtpath) {

		try {

			// FileMode.Create replaces an existing file at vmtpath, so each call writes the whole
			// material again from scratch.
			FileStream writeFileStream = new FileStream(vmtpath, FileMode.Create);
			StreamWriter writeStream = new StreamWriter(writeFileStream);

			writeStream.WriteLine("\"{0}\"", shaderSet);
			writeStream.WriteLine("{");
			// The base texture line is written even when baseTextureSet is empty, giving an empty
			// quoted value.
			writeStream.WriteLine("\t\"$basetexture\" \"{0}\"", baseTextureSet);

			if(baseTextureSet2.Length != 0){ writeStream.WriteLine("\t\"$basetexture2\" \"{0}\"", baseTextureSet2); }
			if(surfaceSet.Length     != 0){	writeStream.WriteLine("\t\"$surfaceprop\" \"{0}\"", surfaceSet);	}
			if(surfaceSet2.Length    != 0){	writeStream.WriteLine("\t\"$surfaceprop2\" \"{0}\"", surfaceSet2);	}

			//PARAM 1 - 10 ENTRIES
			if(p1aSet.Length != 0 && p1bSet.Length != 0){
				// Values longer than 3 characters are quoted and shorter ones are written bare:
				// key "$k" with value "0.5" (3 characters) gives \t"$k" 0.5, while value "[1 1 1]"
				// (7 characters) gives \t"$k" "[1 1 1]".
				if(p1bSet.Length > 3)	{ writeStream.WriteLine("\t\"{0}\" \"{1}\"", p1aSet, p1bSet); }
				else					{ writeStream.WriteLine("\t\"{0}\" {1}", p1aSet, p1bSet); }
			}
			// Pairs 2 to 10 repeat the rule of pair 1 on their own fields.
			if(p2aSet.Length != 0 && p2bSet.Length != 0){
				if(p2bSet.Length > 3)	{ writeStream.WriteLine("\t\"{0}\" \"{1}\"", p2aSet, p2bSet); }
				else					{ writeStream.WriteLine("\t\"{0}\" {1}", p2aSet, p2bSet); }
			}
			if(p3aSet.Length != 0 && p3bSet.Length != 0){
				if(p3bSet.Length > 3)	{ writeStream.WriteLine("\t\"{0}\" \"{1}\"", p3aSet, p3bSet); }
				else					{ writeStream.WriteLine("\t\"{0}\" {1}", p3aSet, p3bSet); }
			}
			if(p4aSet.Length != 0 && p4bSet.Length != 0){
				if(p4bSet.Length > 3)	{ writeStream.WriteLine("\t\"{0}\" \"{1}\"", p4aSet, p4bSet); }
				else					{ writeStream.WriteLine("\t\"{0}\" {1}", p4aSet, p4bSet); }
			}
			if(p5aSet.Length != 0 && p5bSet.Length != 0){
				if(p5bSet.Length > 3)	{ writeStream.WriteLine("\t\"{0}\" \"{1}\"", p5aSet, p5bSet); }
				else					{ writeStream.WriteLine("\t\"{0}\" {1}", p5aSet, p5bSet); }
			}
			if(p6aSet.Length != 0 && p6bSet.Length != 0){
				if(p6bSet.Length > 3)	{ writeStream.WriteLine("\t\"{0}\" \"{1}\"", p6aSet, p6bSet); }
				else					{ writeStream.WriteLine("\t\"{0}\" {1}", p6aSet, p6bSet); }
			}
			if(p7aSet.Length != 0 && p7bSet.Length != 0){
				if(p7bSet.Length > 3)	{ writeStream.WriteLine("\t\"{0}\" \"{1}\"", p7aSet, p7bSet); }
				else					{ writeStream.WriteLine("\t\"{0}\" {1}", p7aSet, p7bSet); }
			}
			if(p8aSet.Length != 0 && p8bSet.Length != 0){
				if(p8bSet.Length > 3)	{ writeStream.WriteLine("\t\"{0}\" \"{1}\"", p8aSet, p8bSet); }
				else					{ writeStream.WriteLine("\t\"{0}\" {1}", p8aSet, p8bSet); }
			}
			if(p9aSet.Length != 0 && p9bSet.Length != 0){
				if(p9bSet.Length > 3)	{ writeStream.WriteLine("\t\"{0}\" \"{1}\"", p9aSet, p9bSet); }
				else					{ writeStream.WriteLine("\t\"{0}\" {1}", p9aSet, p9bSet); }
			}
			if(p10aSet.Length != 0 && p10bSet.Length != 0){
				if(p10bSet.Length > 3)	{ writeStream.WriteLine("\t\"{0}\" \"{1}\"", p10aSet, p10bSet); }
				else					{ writeStream.WriteLine("\t\"{0}\" {1}", p10aSet, p10bSet); }
			}

			//FLAG 1 - 16 ENTRIES
			if(additiveSet      == 1)	{ writeStream.WriteLine("\t\"$additive\" {0}",          additiveSet); }
			// Each flag line prints the field itself, which the test has just fixed at 1, so these
			// lines always end in 1; the additive line above follows the same rule.
			if(alphaSet         == 1)	{ writeStream.WriteLine("\t\"$alphatest\" {0}",         alphaSet); }
			if(decalSet         == 1)	{ writeStream.WriteLine("\t\"$decal\" {0}",             decalSet); }
			if(envMapConSet     == 1)	{ writeStream.WriteLine("\t\"$envmapcontrast\" {0}",    envMapConSet); }
			if(envMapSatSet     == 1)	{ writeStream.WriteLine("\t\"$envmapsaturation\" {0}",  envMapSatSet); }
			if(halfLambertSet   == 1)	{ writeStream.WriteLine("\t\"$halflambert\" {0}",       halfLambertSet); }
			if(modelSet         == 1)	{ writeStream.WriteLine("\t\"$model\" {0}",             modelSet); }
			if(multiPassSet     == 1)	{ writeStream.WriteLine("\t\"$multipass\" {0}",         multiPassSet); }
			if(noCullSet        == 1)	{ writeStream.WriteLine("\t\"$nocull\" {0}",            noCullSet); }
			if(noDecalSet       == 1)	{ writeStream.WriteLine("\t\"$nodecal\" {0}",           noDecalSet); }
			if(noFullbrightSet  == 1)	{ writeStream.WriteLine("\t\"$no_fullbright\" {0}",     noFullbrightSet); }
			if(noLodSet         == 1)	{ writeStream.WriteLine("\t\"$nolod\" {0}",             noLodSet); }
			if(selfIllumSet     == 1)	{ writeStream.WriteLine("\t\"$selfillum\" {0}",         selfIllumSet); }
			if(translucentSet   == 1)	{ writeStream.WriteLine("\t\"$translucent\" {0}",       translucentSet); }
			if(vertexAlphaSet   == 1)	{ writeStream.WriteLine("\t\"$vertexalpha\" {0}",       vertexAlphaSet); }
			if(vertexColorSet   == 1)	{ writeStream.WriteLine("\t\"$vertexcolor\" {0}",       vertexColorSet); }

			// Keywords come last, just before the closing brace, and only when non-empty.
			if(keywordSet.Length != 0){ writeStream.WriteLine("\t\"$keywords\" \"{0}\"", keywordSet); }


			writeStream.WriteLine("}");

			// The writer buffers its text, so the file is complete only once it has been flushed
			// and closed here.
			writeStream.Flush();
			writeStream.Close();
			writeFileStream.Close();

		}

		catch(Exception e) {

			// e.Message covers a bad or missing folder, denied access, or a null field, all under
			// the title "VMT Error".
			MessageBox.Show(e.Message, "VMT Error");
		}

	}

	/// <summary>
	/// WriteVMT already writes the second texture and the second surface prop when they are set,
	/// so a blended material is that same file.
	/// </summary>
	public void WriteBlendedVMT(string blendedVmtPath) {

		WriteVMT(blendedVmtPath);
	}

	/// <summary>
	/// Writes a batch file that runs vtex on matPathSet\baseTextureSet; vtex reads the texture's
	/// option .txt beside it. With quietCompileSet at 1 vtex does not wait for a key at the end.
	/// </summary>
	public void WriteVTF(string batPath) {

		try {

			// This constructor creates the batch file or overwrites an existing one at batPath.
			StreamWriter writeStream = new StreamWriter(batPath);

			writeStream.WriteLine("@echo off");
			// The two fields are joined with one backslash and quoted, so matPathSet "matsrc" and
			// baseTextureSet "wood" give vtex.exe -nopause "matsrc\wood". An empty matPathSet
			// leaves a leading backslash.
			if(quietCompileSet == 1)	{ writeStream.WriteLine("vtex.exe -nopause \"{0}\\{1}\"", matPathSet, baseTextureSet); }
			else						{ writeStream.WriteLine("vtex.exe \"{0}\\{1}\"", matPathSet, baseTextureSet); }

			writeStream.Close();
		}

		catch(Exception e) {

			// Failures are shown under "VTF Error" and not rethrown, as in WriteVMT.
			MessageBox.Show(e.Message, "VTF Error");
		}
	}
}

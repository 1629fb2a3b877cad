/*
 * Checks how vmtCore formats the material it writes, by writing to a temporary file and comparing
 * the lines read back; the last test checks Form1's two path helpers.
 */
using System.IO;
using Xunit;

public class vmtCoreTests
{
	static string[] Write(vmtCore vmt)
	{
		// Each call uses its own temporary folder and deletes it after reading.
		string folder = FormDriver.TempFolder(), path = Path.Combine(folder, "test.vmt");
		vmt.WriteVMT(path);
		string[] lines = File.ReadAllLines(path);
		Directory.Delete(folder, true);
		return lines;
	}

	[Fact]
	public void ParameterValuesOverThreeCharactersAreQuotedAndShorterOnesBare()
	{
		vmtCore vmt = new vmtCore();
		vmt.SetP1a("$envmapmask"); vmt.SetP1b("0.75");
		vmt.SetP2a("$bumpscale"); vmt.SetP2b("1.5");
		vmt.SetP3a("$detail"); vmt.SetP3b("");

		// "0.75" has four characters and is quoted, "1.5" has three and is bare, and the empty
		// $detail value is left out; shader and base texture are written even when empty.
		Assert.Equal(new[] { "\"\"", "{", "\t\"$basetexture\" \"\"", "\t\"$envmapmask\" \"0.75\"", "\t\"$bumpscale\" 1.5", "}" }, Write(vmt));
	}

	[Fact]
	public void FlagsAreWrittenOnlyWhenExactlyOne()
	{
		vmtCore vmt = new vmtCore();
		vmt.SetAdditive(1);
		// Values of 2 and -1 are not written; only exactly 1 produces a flag line.
		vmt.SetDecal(2);
		vmt.SetNoCull(-1);
		vmt.SetVertexColor(1);

		Assert.Equal(new[] { "\"\"", "{", "\t\"$basetexture\" \"\"", "\t\"$additive\" 1", "\t\"$vertexcolor\" 1", "}" }, Write(vmt));
	}

	[Fact]
	public void EmptyOptionalKeysAreLeftOutAndKeywordsGoLast()
	{
		vmtCore vmt = new vmtCore();
		vmt.SetShader("unlitgeneric");
		vmt.SetBaseTexture("dev/dev_blank");
		vmt.SetKeyWords("dev");
		vmt.SetSurfaceProp2("dirt");
		vmt.SetSelfIllum(1);

		Assert.Equal(new[] {
			"\"unlitgeneric\"", "{", "\t\"$basetexture\" \"dev/dev_blank\"", "\t\"$surfaceprop2\" \"dirt\"",
			"\t\"$selfillum\" 1", "\t\"$keywords\" \"dev\"", "}" }, Write(vmt));
	}

	[Fact]
	public void NewFilePathGivesTheTexturePathUnderMaterialsAndNewFilePathVmtTheOneUnderMaterialsrc()
	{
		// The helpers are private instance methods, so they are called through FormDriver.Call on
		// a form that is never shown.
		using (var form = new FormDriver(new vmtCreate.Form1()))
		{
			Assert.Equal("walls/brick", form.Call("NewFilePath", @"C:\mod\materials\walls\brick.vtf"));
			Assert.Equal(@"\walls\brick", form.Call("NewFilePathVmt", @"C:\mod\materialsrc\walls\brick.tga"));
			Assert.Equal("", form.Call("NewFilePath", ""));
			Assert.Equal("", form.Call("NewFilePathVmt", ""));
		}
	}
}

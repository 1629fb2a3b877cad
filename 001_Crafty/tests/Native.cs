using System;
using System.IO;
using System.Reflection;
using System.Reflection.Emit;
using System.Windows.Forms;
using Crafty.Configuration;
using Crafty.FileSystem;

/// <summary>
/// The native objects Main builds, over a throw-away folder: a configuration, game info with two
/// profiles, and a file system whose Steam folder is that folder and user "gordon".
/// </summary>
unsafe class Native : IDisposable
{
	public readonly string Folder = Path.Combine(Path.GetTempPath(), "crafty-" + Guid.NewGuid().ToString("N"));
	public CConfiguration* pConfiguration;
	public readonly CGameInfo* pGameInfo;

	public Native()
	{
		Directory.CreateDirectory(Folder);
		pConfiguration = Module1.ConfigurationConstruct((CConfiguration*)Module1.@new((uint)sizeof(CConfiguration)));
		Module1.pConfiguration = pConfiguration;
		Module1.ConfigurationSetValue(pConfiguration, "Options", "SteamDirectory", Folder);
		Module1.ConfigurationSetValue(pConfiguration, "Options", "SteamUserName", "gordon");
		File.WriteAllLines(Path.Combine(Folder, "GameInfo.txt"), new[] { "# profiles", "Half-Life 2 = half-life 2/hl2", "", "Counter-Strike: Source = counter-strike source/cstrike" });
		pGameInfo = Module1.GameInfoConstruct((CGameInfo*)Module1.@new((uint)sizeof(CGameInfo)));
		Module1.GameInfoLoad(pGameInfo, Path.Combine(Folder, "GameInfo.txt"));
	}

	/// <summary>Saves the configuration as Main does at exit and loads it into a new one, as at a start.</summary>
	public void Restart()
	{
		string file = Path.Combine(Folder, "Crafty.cfg");
		Module1.ConfigurationSave(pConfiguration, file);
		Module1.ConfigurationDestruct(pConfiguration);
		pConfiguration = Module1.ConfigurationConstruct((CConfiguration*)Module1.@new((uint)sizeof(CConfiguration)));
		Module1.ConfigurationLoad(pConfiguration, file);
		Module1.pConfiguration = pConfiguration;
	}

	public string Game(string folder, params string[] files)
	{
		string root = Path.Combine(Folder, "SteamApps", "gordon", folder);
		foreach (string file in files)
		{
			Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(root, file)));
			File.WriteAllText(Path.Combine(root, file), file);
		}
		return root;
	}

	public void Dispose()
	{
		Module1.pConfiguration = null;
		Module1.GameInfoDestruct(pGameInfo);
		Module1.ConfigurationDestruct(pConfiguration);
		Directory.Delete(Folder, true);
	}

	public static object Get(object target, string name) =>
		target.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(target);

	/// <summary>Reads a private pointer field (Mono's reflection cannot box one).</summary>
	public static void* Pointer(object target, string name)
	{
		Type type = target.GetType();
		DynamicMethod read = new DynamicMethod("Read" + name, typeof(IntPtr), new[] { typeof(object) }, type, true);
		ILGenerator il = read.GetILGenerator();
		il.Emit(OpCodes.Ldarg_0);
		il.Emit(OpCodes.Castclass, type);
		il.Emit(OpCodes.Ldfld, type.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic));
		il.Emit(OpCodes.Conv_I);
		il.Emit(OpCodes.Ret);
		return (void*)(IntPtr)read.Invoke(null, new[] { target });
	}

	public static object Call(object target, string name, params object[] args) =>
		target.GetType().GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(target, args);

	/// <summary>
	/// Runs the action, answering the topmost modal window it opens with the reply (closing it if
	/// none) at each tick; returns their captions.
	/// </summary>
	public static string Answer(Action action, Action<Form> reply = null)
	{
		string captions = "";
		Timer timer = new Timer { Interval = 50 };
		timer.Tick += delegate
		{
			Form top = null;
			foreach (Form open in Application.OpenForms)
				if (open.Modal && open.Visible) top = open;
			if (top == null) return;
			captions += top.Text + ";";
			(reply ?? (form => form.Close()))(top);
		};
		timer.Start();
		try { action(); } finally { timer.Stop(); }
		return captions;
	}

	/// <summary>A reply that types the file name into Mono's file dialog and presses Open or Save.</summary>
	public static Action<Form> FileName(FileDialog dialog, string file) => delegate
	{
		((ComboBox)typeof(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(dialog)).Text = file;
		((Button)typeof(FileDialog).GetField("openSaveButton", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(dialog)).PerformClick();
	};
}

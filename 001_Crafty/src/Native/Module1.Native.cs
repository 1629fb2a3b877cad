/*
 * Provides unmanaged-memory helpers and builds four things on them: UTF-8 strings in native
 * buffers, a configuration kept as a singly linked list of group/name/value entries, a game list
 * read from "Name = Folder" lines, and a file system object holding the Steam folder, user name
 * and active profile. Every native string or node is taken from @new and returned through delete,
 * so each Construct call needs a matching Destroy before the memory is reused or freed. Name
 * lookups compare case-insensitively. Changing the profile notifies the handlers in
 * OnProfileChanged, and the profile root is built from the matching game entry.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using Crafty.Collections;
using Crafty.Configuration;
using Crafty.Events;
using Crafty.FileSystem;
using Crafty.Types;

/// <summary>
/// The native helpers the viewer calls: the native heap, strings, the configuration, the game
/// info and the file system. The engine's helpers are in stubs/COVEngine.cs.
/// </summary>
internal static unsafe partial class Module1
{
	/// <summary>
	/// The program's configuration, set by Main, for the windows that keep their own settings.
	/// </summary>
	internal static CConfiguration* pConfiguration;

	/// <summary>
	/// Marshal.AllocHGlobal does not clear the block, so callers must set every field they later
	/// read.
	/// </summary>
	internal static void* @new(uint uiSize)
	{
		return (void*)Marshal.AllocHGlobal((IntPtr)uiSize);
	}

	/// <summary>
	/// A null pointer is skipped, so destroying a string whose buffer is already null does nothing.
	/// </summary>
	internal static void delete(void* pMemory)
	{
		if (pMemory != null)
			Marshal.FreeHGlobal((IntPtr)pMemory);
	}

	// Strings

	internal static CString* ConstructString(CString* pThis, string Value)
	{
		// A null value is stored as "". iLength counts UTF-8 bytes, not characters: "é" gives
		// iLength 2 and iCapacity 3, the extra byte holding the terminator.
		byte[] bytes = Encoding.UTF8.GetBytes(Value ?? "");
		pThis->iLength = bytes.Length;
		pThis->iCapacity = bytes.Length + 1;
		pThis->pBuffer = (sbyte*)@new((uint)pThis->iCapacity);
		Marshal.Copy(bytes, 0, (IntPtr)pThis->pBuffer, bytes.Length);
		pThis->pBuffer[bytes.Length] = 0;
		return pThis;
	}

	/// <summary>
	/// The fields are cleared after freeing, so a second call finds a null buffer and frees
	/// nothing.
	/// </summary>
	internal static void DestroyString(CString* pThis)
	{
		delete(pThis->pBuffer);
		pThis->pBuffer = null;
		pThis->iLength = 0;
		pThis->iCapacity = 0;
	}

	/// <summary>
	/// The string must already be constructed or zeroed, because its old buffer is freed before the
	/// new one is built.
	/// </summary>
	internal static void AssignString(CString* pThis, string Value)
	{
		DestroyString(pThis);
		ConstructString(pThis, Value);
	}

	internal static string GetString(CString* pThis)
	{
		if (pThis == null || pThis->pBuffer == null)
			return "";
		// Exactly iLength bytes are decoded, so the terminator is never part of the result.
		return new string(pThis->pBuffer, 0, pThis->iLength, Encoding.UTF8);
	}

	// Configuration: groups of named values, saved as a plain "[Group]" / "Name=Value" file.

	internal static CConfiguration* ConfigurationConstruct(CConfiguration* self)
	{
		// This only resets the head and count without freeing anything, so it is meant for fresh
		// memory.
		self->pFirst = null;
		self->iCount = 0;
		return self;
	}

	internal static void ConfigurationDestruct(CConfiguration* self)
	{
		CConfigurationValue* pValue = self->pFirst;
		while (pValue != null)
		{
			// The next link is read before the node is freed, since it cannot be read afterwards.
			CConfigurationValue* pNext = pValue->pNext;
			DestroyString(&pValue->Group);
			DestroyString(&pValue->Name);
			DestroyString(&pValue->Value);
			delete(pValue);
			pValue = pNext;
		}
		self->pFirst = null;
		self->iCount = 0;
	}

	private static CConfigurationValue* ConfigurationFind(CConfiguration* self, string Group, string Name)
	{
		for (CConfigurationValue* pValue = self->pFirst; pValue != null; pValue = pValue->pNext)
		{
			// Both group and name must match case-insensitively. ConfigurationSetValue updates an
			// existing match instead of adding a node, so each key appears at most once.
			if (string.Compare(GetString(&pValue->Group), Group, true) == 0 && string.Compare(GetString(&pValue->Name), Name, true) == 0)
				return pValue;
		}
		return null;
	}

	internal static string ConfigurationGetValue(CConfiguration* self, string Group, string Name, string Default)
	{
		CConfigurationValue* pValue = ConfigurationFind(self, Group, Name);
		return pValue == null ? Default : GetString(&pValue->Value);
	}

	internal static int ConfigurationGetValue(CConfiguration* self, string Group, string Name, int Default)
	{
		int iValue;
		// Both a missing key (read as "") and a non-numeric value fall back to Default: "12" gives
		// 12, "abc" gives Default.
		return int.TryParse(ConfigurationGetValue(self, Group, Name, ""), out iValue) ? iValue : Default;
	}

	internal static void ConfigurationSetValue(CConfiguration* self, string Group, string Name, string Value)
	{
		CConfigurationValue* pValue = ConfigurationFind(self, Group, Name);
		if (pValue != null)
		{
			// Only the value is replaced, so the group and name keep the casing they were first
			// stored with.
			AssignString(&pValue->Value, Value);
			return;
		}
		// New values go at the end, so the file keeps the order they were first set in.
		pValue = (CConfigurationValue*)@new((uint)sizeof(CConfigurationValue));
		ConstructString(&pValue->Group, Group);
		ConstructString(&pValue->Name, Name);
		ConstructString(&pValue->Value, Value);
		pValue->pNext = null;
		// ppLink walks the address of each link, so the same code appends to an empty list
		// (setting pFirst) or after the last node.
		CConfigurationValue** ppLink = &self->pFirst;
		while (*ppLink != null)
			ppLink = &(*ppLink)->pNext;
		*ppLink = pValue;
		self->iCount++;
	}

	internal static void ConfigurationSetValue(CConfiguration* self, string Group, string Name, int Value)
	{
		ConfigurationSetValue(self, Group, Name, Value.ToString());
	}

	/// <summary>
	/// Reads the settings file; a missing file leaves the configuration as it is.
	/// </summary>
	internal static void ConfigurationLoad(CConfiguration* self, string FileName)
	{
		// Loaded values are merged through ConfigurationSetValue: keys from the file overwrite
		// existing ones, and other keys are kept.
		if (!File.Exists(FileName))
			return;
		// Lines before any header belong to group "", and ConfigurationSave writes that group as
		// "[]", which reads back as "".
		string group = "";
		foreach (string line in File.ReadAllLines(FileName))
		{
			string text = line.Trim();
			if (text.StartsWith("[") && text.EndsWith("]"))
				group = text.Substring(1, text.Length - 2).Trim();
			else if (text.IndexOf('=') > 0)
				ConfigurationSetValue(self, group, text.Substring(0, text.IndexOf('=')).Trim(), text.Substring(text.IndexOf('=') + 1).Trim());
		}
	}

	internal static void ConfigurationSave(CConfiguration* self, string FileName)
	{
		// Groups are listed in first-seen order and compared case-insensitively, so "video" and
		// "Video" entries share one section under the first spelling.
		var groups = new List<string>();
		for (CConfigurationValue* pValue = self->pFirst; pValue != null; pValue = pValue->pNext)
		{
			if (!groups.Exists(g => string.Compare(g, GetString(&pValue->Group), true) == 0))
				groups.Add(GetString(&pValue->Group));
		}
		var lines = new List<string>();
		foreach (string group in groups)
		{
			lines.Add("[" + group + "]");
			for (CConfigurationValue* pValue = self->pFirst; pValue != null; pValue = pValue->pNext)
			{
				if (string.Compare(GetString(&pValue->Group), group, true) == 0)
					lines.Add(GetString(&pValue->Name) + "=" + GetString(&pValue->Value));
			}
			// Each section ends with a blank line. WriteAllLines replaces any existing file.
			lines.Add("");
		}
		File.WriteAllLines(FileName, lines.ToArray());
	}

	// Game info: one "Name = Folder" line a profile; blank lines and lines starting with # are skipped.

	internal static CGameInfo* GameInfoConstruct(CGameInfo* self)
	{
		self->pGames = null;
		self->iGameCount = 0;
		return self;
	}

	internal static void GameInfoLoad(CGameInfo* self, string FileName)
	{
		// The whole file is parsed before GameInfoDestruct runs, so a failed read leaves the old
		// list untouched. Trimming first leaves every stored name non-empty.
		var games = new List<string[]>();
		foreach (string line in File.ReadAllLines(FileName))
		{
			string text = line.Trim();
			if (text.Length != 0 && !text.StartsWith("#") && text.IndexOf('=') > 0)
				games.Add(new[] { text.Substring(0, text.IndexOf('=')).Trim(), text.Substring(text.IndexOf('=') + 1).Trim() });
		}
		GameInfoDestruct(self);
		// At least one entry is allocated so pGames is never null; an iGameCount of 0 keeps that
		// entry from being read.
		self->pGames = (CGame*)@new((uint)(sizeof(CGame) * Math.Max(games.Count, 1)));
		self->iGameCount = games.Count;
		for (int i = 0; i < games.Count; i++)
		{
			ConstructString(&self->pGames[i].Name, games[i][0]);
			ConstructString(&self->pGames[i].Folder, games[i][1]);
		}
	}

	internal static void GameInfoDestruct(CGameInfo* self)
	{
		for (int i = 0; i < self->iGameCount; i++)
		{
			DestroyString(&self->pGames[i].Name);
			DestroyString(&self->pGames[i].Folder);
		}
		delete(self->pGames);
		self->pGames = null;
		self->iGameCount = 0;
	}

	internal static CGame* GameInfoFindGame(CGameInfo* self, string Name)
	{
		for (int i = 0; i < self->iGameCount; i++)
		{
			// The first case-insensitive match wins, so a later duplicate name is never returned.
			if (string.Compare(GetString(&self->pGames[i].Name), Name, true) == 0)
				return &self->pGames[i];
		}
		return null;
	}

	// File system

	/// <summary>
	/// Starts on the first profile of the game info, with no Steam folder or user name yet.
	/// </summary>
	internal static CFileSystem* ConstructFileSystem(CFileSystem* self, CGameInfo* pGameInfo)
	{
		*self = default(CFileSystem);
		// OnProfileChanged starts with no handlers because the struct was zeroed first.
		self->pGameInfo = pGameInfo;
		ConstructString(&self->SteamDirectory, "");
		ConstructString(&self->SteamUserName, "");
		// With an empty game list the profile is "", which matches no game, so
		// FileSystemGetProfileRoot returns "".
		ConstructString(&self->Profile, pGameInfo->iGameCount != 0 ? GetString(&pGameInfo->pGames[0].Name) : "");
		Crafty.CCraftyConsole.Print("File system: profile " + GetString(&self->Profile) + ".");
		return self;
	}

	internal static void* DestroyFileSystem(CFileSystem* _This, uint flags)
	{
		DestroyString(&_This->SteamDirectory);
		DestroyString(&_This->SteamUserName);
		DestroyString(&_This->Profile);
		// Bit 1 also frees the object itself. The returned pointer is then dangling and must not
		// be used.
		if ((flags & 1U) != 0U)
			delete(_This);
		return _This;
	}

	internal static CString* GetSteamDirectory(CFileSystem* _This)
	{
		// This is the object's own string, not a copy, so later Set calls change what the caller
		// sees.
		return &_This->SteamDirectory;
	}

	internal static void SetSteamDirectory(CFileSystem* _This, CString* SteamDirectory)
	{
		// GetString copies the value into a managed string before AssignString frees the old
		// buffer, so the object's own string can be passed in.
		AssignString(&_This->SteamDirectory, GetString(SteamDirectory));
	}

	internal static CString* GetSteamUserName(CFileSystem* _This)
	{
		return &_This->SteamUserName;
	}

	internal static void SetSteamUserName(CFileSystem* _This, CString* SteamUserName)
	{
		AssignString(&_This->SteamUserName, GetString(SteamUserName));
	}

	internal static CString* FileSystemGetProfile(CFileSystem* self)
	{
		return &self->Profile;
	}

	/// <summary>
	/// Switches the active profile and calls every profile-changed handler with it.
	/// </summary>
	internal static void FileSystemSetProfile(CFileSystem* self, CString* Profile)
	{
		AssignString(&self->Profile, GetString(Profile));
		Crafty.CCraftyConsole.Print("File system: profile " + GetString(&self->Profile) + ".");
		// eventArgs lives on the stack, so its pointers are valid only while the handlers run.
		CFileSystemProfileEventArgs eventArgs;
		eventArgs.pFileSystem = self;
		eventArgs.pProfile = &self->Profile;
		for (CEvent* pEvent = self->OnProfileChanged.pFirst; pEvent != null; pEvent = pEvent->pNext)
			((delegate* unmanaged[Cdecl]<CFileSystemProfileEventArgs*, void>)pEvent->pHandler)(&eventArgs);
	}

	/// <summary>
	/// The active profile's folder: &lt;Steam folder&gt;/SteamApps/&lt;user name&gt;/&lt;game folder&gt;,
	/// or "" for a profile the game info does not hold.
	/// </summary>
	internal static string FileSystemGetProfileRoot(CFileSystem* self)
	{
		CGame* pGame = GameInfoFindGame(self->pGameInfo, GetString(&self->Profile));
		if (pGame == null)
			return "";
		// With Steam folder "/steam", user name "u" and game folder "a\b", a Unix system gives
		// "/steam/SteamApps/u/a/b".
		return Path.Combine(Path.Combine(Path.Combine(GetString(&self->SteamDirectory), "SteamApps"), GetString(&self->SteamUserName)),
			GetString(&pGame->Folder).Replace('\\', Path.DirectorySeparatorChar));
	}
}

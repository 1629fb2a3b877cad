using System;
using System.Runtime.InteropServices;
using Crafty.Collections;
using Crafty.Events;
using Crafty.FileSystem;
using Crafty.Types;

// The native types the viewer drives, each with only the fields its callers use. They live in
// memory from Module1.@new and hold their strings as native CStrings.

namespace Crafty.Types
{
	/// <summary>
	/// A native string: the byte length, the buffer's capacity, and a zero-terminated buffer.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public unsafe struct CString
	{
		public int iLength;
		public int iCapacity;
		public sbyte* pBuffer;
	}
}

namespace Crafty.Events
{
	/// <summary>
	/// One handler in an event list; pHandler is the function pointer that the subscriber's
	/// marshalled wrapper writes at the start of the block.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public unsafe struct CEvent
	{
		public IntPtr pHandler;
		public CEvent* pNext;
	}

	[StructLayout(LayoutKind.Sequential)]
	public unsafe struct CFileSystemProfileEventArgs
	{
		public CFileSystem* pFileSystem;
		public CString* pProfile;
	}
}

namespace Crafty.Collections
{
	/// <summary>
	/// A native singly linked list of event handlers, called in the order they were added.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public unsafe struct CList
	{
		public CEvent* pFirst;
		public int iCount;
	}

	internal static unsafe class Globals
	{
		public static void list_add(CList* pList, CEvent* pEvent)
		{
			pEvent->pNext = null;
			CEvent** ppLink = &pList->pFirst;
			while (*ppLink != null)
				ppLink = &(*ppLink)->pNext;
			*ppLink = pEvent;
			pList->iCount++;
		}

		/// <summary>
		/// Unlinks the handler; one that is not in the list leaves it unchanged.
		/// </summary>
		public static void list_remove(CList* pList, CEvent* pEvent)
		{
			for (CEvent** ppLink = &pList->pFirst; *ppLink != null; ppLink = &(*ppLink)->pNext)
			{
				if (*ppLink == pEvent)
				{
					*ppLink = pEvent->pNext;
					pEvent->pNext = null;
					pList->iCount--;
					return;
				}
			}
		}
	}
}

namespace Crafty.Configuration
{
	/// <summary>
	/// The program's saved settings: named values in groups, kept as a native list.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public unsafe struct CConfiguration
	{
		public CConfigurationValue* pFirst;
		public int iCount;
	}

	[StructLayout(LayoutKind.Sequential)]
	public unsafe struct CConfigurationValue
	{
		public CString Group;
		public CString Name;
		public CString Value;
		public CConfigurationValue* pNext;
	}

	/// <summary>
	/// The game profiles the program knows, read from GameInfo.txt.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public unsafe struct CGameInfo
	{
		public CGame* pGames;
		public int iGameCount;
	}

	/// <summary>
	/// A profile: its name and the game's folder under the Steam user's SteamApps folder.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public unsafe struct CGame
	{
		public CString Name;
		public CString Folder;
	}
}

namespace Crafty.FileSystem
{
	/// <summary>
	/// The active profile and where its files are. The profile-changed handlers are the list at
	/// byte 148, where CProfiles hooks and unhooks its handler.
	/// </summary>
	[StructLayout(LayoutKind.Explicit, Size = 164)]
	public unsafe struct CFileSystem
	{
		[FieldOffset(0)] public CString SteamDirectory;
		[FieldOffset(16)] public CString SteamUserName;
		[FieldOffset(32)] public CString Profile;
		[FieldOffset(48)] public Crafty.Configuration.CGameInfo* pGameInfo;
		[FieldOffset(148)] public CList OnProfileChanged;
	}
}

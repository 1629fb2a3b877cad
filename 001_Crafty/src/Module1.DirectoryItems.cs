/*
 * Raw-memory helpers behind the directory tree, its mount points and two kinds of element array,
 * each reading or writing fixed byte offsets in the object it is given, with addresses stored as
 * 4-byte ints. String arrays use 12-byte elements (a word at 0, the length at 4, the character
 * buffer address at 8) and are copied forward or backward one element at a time through hhz.
 * Arrays of CDirectoryItem pointers use 4-byte slots and are moved in bulk with memmove_s. Those
 * arrays keep begin, end and capacity-end words at offsets 4, 8 and 12, and counts are end minus
 * begin shifted right by 2. Iterators pair a container address with a position, and mismatched or
 * out-of-range use is reported through _invalid_parameter_noinfo.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Crafty.Collections;
using Crafty.FileSystem;
using Crafty.FileSystem.DirectoryItems;
using Crafty.FileSystem.MountPoints;
using Crafty.Types;
using std;

internal partial class Module1
{
    /// <summary>
    /// Returns the first word of the iterator at _It as a CString pointer; the tag argument only
    /// selects this overload.
    /// </summary>
    internal static unsafe CString* CheckedBase(CString** _It, _Unchanged_checked_iterator_base_type_tag tag)
    {
        return (CString*)(*(int*)_It);
    }

    /// <summary>
    /// Copies [_First, _Last) to _Dest front to back, one 12-byte element per hhz call, and returns
    /// the address just past the last element written. An empty range copies nothing and returns
    /// _Dest unchanged. Front-to-back order suits a destination that starts at or before the
    /// source.
    /// </summary>
    internal static unsafe CString* CopyStrings(CString* _First, CString* _Last, CString* _Dest, forward_iterator_tag iteratorTag, _Nonscalar_ptr_iterator_tag pointerTag, _Range_checked_iterator_tag rangeTag)
    {
        if (_First != _Last)
        {
            do
            {
                hhz(_Dest, _First);
                _Dest = (CString*)((long)_Dest + 12L);
                _First = (CString*)((long)_First + 12L);
            }
            while (_First != _Last);
        }
        return _Dest;
    }

    /// <summary>
    /// Backward copy for random-access CString ranges, where _Dest is the end of the target. start
    /// is _Dest less the range size, rounded down to whole 12-byte elements, and is what the caller
    /// gets back. Example: _First 100, _Last 136 and _Dest 200 give three elements, start 164 and
    /// offset 64, and the copies go 124 to 188, 112 to 176, then 100 to 164.
    /// </summary>
    internal static unsafe CString* CopyStringsBackward(CString* _First, CString* _Last, CString* _Dest, random_access_iterator_tag iteratorTag, _Nonscalar_ptr_iterator_tag pointerTag, _Range_checked_iterator_tag rangeTag)
    {
        CString* start = (CString*)((long)_Dest - ((long)_Last - (long)_First) / 12L * 12L);
        CString* ptr = _Last;
        if (_First != _Last)
        {
            // The fixed distance between source and target lets each target be found as source
            // plus offset, so no second pointer has to be stepped.
            int offset = (int)((long)_Dest - (long)_Last);
            do
            {
                ptr = (CString*)((long)ptr - 12L);
                hhz((CString*)(offset + (long)ptr), ptr);
            }
            while (ptr != _First);
        }
        return start;
    }

    /// <summary>
    /// Builds a string in the 12-byte slot at _Ptr from _Val. _Val's first word goes into offsets 0
    /// and 4, and qem is asked for that many bytes plus one for the terminator. The buffer address
    /// is stored at offset 8, and strcpy_s copies _Val's characters into it, bounded by the same
    /// size. A null _Ptr writes nothing.
    /// </summary>
    internal unsafe static void ConstructString(CString* _Ptr, CString* _Val)
    {
        sbyte* ptr3;
        void* place = (void*)_Ptr;
        CString* ptr = _Ptr;
        bool flag = false;
        try
        {
            // A null slot counts as success, so the finally block leaves it alone.
            if (_Ptr == null) flag = true;
            else
            {
                *(int*)_Ptr = *(int*)_Val;
                int num = *(int*)_Val;
                *(int*)((long)_Ptr + 4L) = num;
                ptr3 = (sbyte*)qem((uint)(num + 1));
                *(int*)((long)_Ptr + 8L) = (int)ptr3;
                strcpy_s(ptr3, (uint)(*(int*)((long)_Ptr + 4L) + 1), (sbyte*)(*(int*)((long)_Val + 8L)));
                flag = true;
            }
        }
        finally
        {
            // flag stays false only if something in the try throws before the last assignment. The
            // slot is then passed to delete before the exception continues outward.
            if (!flag)
            {
                delete((void*)ptr, place);
            }
        }
    }

    /// <summary>
    /// Releases the character buffer at offset 8 through qel only when the length word at offset 4
    /// is zero or more; a negative length leaves the buffer alone. The 12-byte slot itself is not
    /// released.
    /// </summary>
    internal static unsafe void DestroyString(CString* _Ptr)
    {
        if (*(int*)((long)_Ptr + 4L) >= 0) qel((void*)(*(int*)((long)_Ptr + 8L)));
    }

    /// <summary>
    /// Backward copy for forward-iterator CString ranges. _Last and _Dest both start at the ends
    /// and step back 12 bytes before each hhz call, so the last element is copied first and the
    /// start of the written range is returned. Copying from the end keeps source elements intact
    /// when the target overlaps the source further up, as when elements are shifted right to open a
    /// gap.
    /// </summary>
    internal static unsafe CString* CopyStringsBackward(CString* _First, CString* _Last, CString* _Dest, forward_iterator_tag iteratorTag, _Nonscalar_ptr_iterator_tag pointerTag, _Range_checked_iterator_tag rangeTag)
    {
        if (_First != _Last)
        {
            do
            {
                _Last = (CString*)((long)_Last - 12L);
                _Dest = (CString*)((long)_Dest - 12L);
                hhz(_Dest, _Last);
            }
            while (_Last != _First);
        }
        return _Dest;
    }

    /// <summary>
    /// Replaces the lump's buffer rather than resizing it. The old address at offset 8 goes to qel
    /// first, then a new block of uiLength bytes comes from qem, so nothing is copied across. A
    /// zero length stores a zero address instead of allocating. The length at offset 4 is written
    /// last.
    /// </summary>
    internal unsafe static void SetLength(CManagedLump* e, uint uiLength)
    {
        qel((void*)(*(int*)((long)e + 8L)));
        if (uiLength != 0u)
        {
            *(int*)((long)e + 8L) = (int)qem(uiLength);
        }
        else
        {
            *(int*)((long)e + 8L) = 0;
        }
        *(int*)((long)e + 4L) = (int)uiLength;
    }

    /// <summary>
    /// The word at offset 20 of the item. GetFilePath reads the same offset of a file item as a
    /// CString address.
    /// </summary>
    internal static unsafe void* GetData(CDirectoryItem* e)
    {
        return (void*)(*(int*)((long)e + 20L));
    }

    internal static unsafe EMountPoint GetMountPointType(CFolderMountPoint* e)
    {
        return EMountPoint.eFolderMountPoint;
    }

    /// <summary>
    /// Reports mounted when the word at offset 12 is nonzero. GetPath returns the address of that
    /// same offset, so a folder mount point counts as mounted exactly when its path's first word is
    /// nonzero.
    /// </summary>
    internal unsafe static byte GetMounted(CFolderMountPoint* e)
    {
        return (byte)((*(int*)((long)e + 12L) != 0) ? 1 : 0);
    }

    /// <summary>
    /// The path is embedded at offset 12; its address is returned, not a copy.
    /// </summary>
    internal static unsafe CString* GetPath(CFolderMountPoint* e)
    {
        return (CString*)((long)e + 12L);
    }

    /// <summary>
    /// Reports every file as existing, whatever File is, and the call always returns 1.
    /// </summary>
    internal static unsafe byte GetFileExists(CFolderMountPoint* e, CDirectoryFile* File, byte* bExists)
    {
        *bExists = 1;
        return 1;
    }

    /// <summary>
    /// Passes FilePath and the string address stored at offset 20 of File to hhz, and always
    /// returns 1.
    /// </summary>
    internal static unsafe byte GetFilePath(CFolderMountPoint* e, CDirectoryFile* File, CString* FilePath)
    {
        hhz(FilePath, (CString*)(*(int*)((long)File + 20L)));
        return 1;
    }

    internal unsafe static int CopyFile(sbyte* lpExistingFileName, sbyte* lpNewFileName, int bFailIfExists)
    {
        return CopyFileA(lpExistingFileName, lpNewFileName, bFailIfExists);
    }

    /// <summary>
    /// The word at offset 4 of the mount point, read as a CFileSystem address.
    /// </summary>
    internal static unsafe CFileSystem* GetFileSystem(CMountPoint* e)
    {
        return (CFileSystem*)(*(int*)((long)e + 4L));
    }

    /// <summary>
    /// Every file is reported valid; File is not examined.
    /// </summary>
    internal unsafe static byte ValidateFile(CMountPoint* e, CDirectoryFile* File, EValidation* eValidation)
    {
        *eValidation = EValidation.eValid;
        return 1;
    }

    /// <summary>
    /// The base mount point exposes no attributes: both count overloads return 0, and both
    /// GetAttribute overloads return 0 without touching Name or Value.
    /// </summary>
    internal static unsafe uint GetAttributeCount(CMountPoint* e)
    {
        return 0u;
    }

    internal static unsafe byte GetAttribute(CMountPoint* e, uint uiIndex, CString* Name, CString* Value)
    {
        return 0;
    }

    internal static unsafe uint GetAttributeCount(CMountPoint* e, CDirectoryItem* Item)
    {
        return 0u;
    }

    internal static unsafe byte GetAttribute(CMountPoint* e, CDirectoryItem* Item, uint uiIndex, CString* Name, CString* Value)
    {
        return 0;
    }

    internal static unsafe EMountPoint GetMountPointType(CPackageMountPoint* e)
    {
        return EMountPoint.ePackageMountPoint;
    }

    /// <summary>
    /// The three setting getters read single bytes at offsets 32, 33 and 34 of the file system
    /// object.
    /// </summary>
    internal static unsafe byte GetFirstSetting(CFileSystem* e)
    {
        return *(byte*)((long)e + 32L);
    }

    internal static unsafe byte GetSecondSetting(CFileSystem* e)
    {
        return *(byte*)((long)e + 33L);
    }

    internal static unsafe byte GetThirdSetting(CFileSystem* e)
    {
        return *(byte*)((long)e + 34L);
    }

    /// <summary>
    /// Unlike the folder mount point, mounted state comes from the word at offset 32, while the
    /// path still sits at offset 12.
    /// </summary>
    internal unsafe static byte GetMounted(CPackageMountPoint* e)
    {
        return (byte)((*(int*)((long)e + 32L) != 0) ? 1 : 0);
    }

    internal static unsafe CString* GetPath(CPackageMountPoint* e)
    {
        return (CString*)((long)e + 12L);
    }

    /// <summary>
    /// Puts back six values kept in ejm, ejl, ejk, ejj, eji and ejh, passing each to hlSetVoid
    /// under its HLOption slot. eiv marks that saved values are waiting. It is cleared afterward,
    /// so a second call does nothing until eiv is set again.
    /// </summary>
    internal static unsafe void RestoreFileHooks()
    {
        if (eiv != 0)
        {
            hlSetVoid(HLOption.FS_RELEASEMEMOP, (void*)ejm);
            hlSetVoid(HLOption.FS_PCREALLOCOP, (void*)ejl);
            hlSetVoid(HLOption.FS_PCLOCKOP, (void*)ejk);
            hlSetVoid(HLOption.FS_FGETPOSOP, (void*)ejj);
            hlSetVoid(HLOption.FS_FSETPOSOP, (void*)eji);
            hlSetVoid(HLOption.FS_FINDCLOSEOP, (void*)ejh);
            eiv = 0;
        }
    }

    /// <summary>
    /// The item kind is fixed by which overload is called, not read from the object.
    /// </summary>
    internal static unsafe EDirectoryItem GetItemType(CDirectoryFile* e)
    {
        return EDirectoryItem.eFile;
    }

    internal static unsafe EDirectoryItem GetItemType(CDirectoryFolder* e)
    {
        return EDirectoryItem.eFolder;
    }

    /// <summary>
    /// Returns the argument itself; no separate iterator object is made.
    /// </summary>
    internal static unsafe wc* GetIterator(wc* e)
    {
        return e;
    }

    internal static unsafe CDirectoryFolder* AddFolder(CDirectoryFolder* e, CString* Name, void* pData)
    {
        CDirectoryFolder* ptr;
        CDirectoryFolder* ptr2 = (CDirectoryFolder*)@new(52u);
        bool flag = false;
        try
        {
            if (ptr2 != null)
            {
                ptr = kgy(ptr2, Name, (CDirectoryCollection*)e, *(int*)((long)e + 4L), pData);
                flag = true;
            }
            else
            {
                ptr = null;
                flag = true;
            }
        }
        finally
        {
            if (!flag)
            {
                delete((void*)ptr2);
            }
        }
        khj(e, (CDirectoryItem*)ptr);
        return ptr;
    }

    /// <summary>
    /// Follows the same allocate, construct and release-on-throw steps as AddFolder, with a 32-byte
    /// block built by kks from the name, this folder and pMountPoint. The result, possibly null,
    /// goes to khj before it is returned.
    /// </summary>
    internal static unsafe CDirectoryMountPoint* AddMountPoint(CDirectoryFolder* e, CString* Name, CMountPoint* pMountPoint)
    {
        CDirectoryMountPoint* ptr;
        CDirectoryMountPoint* ptr2 = (CDirectoryMountPoint*)@new(32u);
        bool flag = false;
        try
        {
            if (ptr2 != null)
            {
                ptr = kks(ptr2, Name, (CDirectoryCollection*)e, pMountPoint);
                flag = true;
            }
            else
            {
                ptr = null;
                flag = true;
            }
        }
        finally
        {
            if (!flag)
            {
                delete((void*)ptr2);
            }
        }
        khj(e, (CDirectoryItem*)ptr);
        return ptr;
    }

    /// <summary>
    /// The object at e keeps begin at offset 8 and end at offset 12, within the array at offset 4
    /// that kig and qtw receive. It is empty when begin is zero or when end minus begin holds no
    /// whole 4-byte slot.
    /// </summary>
    internal unsafe static byte IsEmpty(wb* e)
    {
        uint num = (uint)(*(int*)((long)e + 8L));
        return (byte)((num == 0u || *(int*)((long)e + 12L) - (int)num >> 2 == 0) ? 1 : 0);
    }

    /// <summary>
    /// The element count is end minus begin divided by 4 through the shift; begin 1000 and end 1012
    /// give 3. A zero begin means no storage and a count of 0.
    /// </summary>
    internal static unsafe uint GetCount(wb* e)
    {
        uint num = (uint)(*(int*)((long)e + 8L));
        int result;
        if (num == 0u)
        {
            result = 0;
        }
        else
        {
            result = *(int*)((long)e + 12L) - (int)num >> 2;
        }
        return (uint)result;
    }

    /// <summary>
    /// Empties the array but keeps its storage, after checks that begin is not past end. The erased
    /// range runs from begin to end, so the tail after it is empty. num comes out 0, memmove_s is
    /// skipped, and end is reset to begin. The pointed-to items are not released here.
    /// </summary>
    internal static unsafe void Clear(wb* e)
    {
        CDirectoryItem** ptr = (CDirectoryItem**)(*(int*)((long)e + 12L));
        if ((uint)(*(int*)((long)e + 8L)) > (uint)ptr)
        {
            _invalid_parameter_noinfo();
        }
        CDirectoryItem** ptr2 = (CDirectoryItem**)(*(int*)((long)e + 8L));
        if ((uint)ptr2 > (uint)(*(int*)((long)e + 12L)))
        {
            _invalid_parameter_noinfo();
        }
        if (ptr2 != ptr)
        {
            int num = (int)((*(int*)((long)e + 12L) - (long)ptr) >> 2);
            int num2 = num * 4;
            CDirectoryItem** ptr4 = (CDirectoryItem**)((long)num2 + (long)ptr2);
            if (num > 0)
            {
                memmove_s((void*)ptr2, (uint)num2, (void*)ptr, (uint)num2);
            }
            *(int*)((long)e + 12L) = (int)ptr4;
        }
    }

    /// <summary>
    /// Returns the first element. The two checks require that begin is not past end and that the
    /// array is not empty.
    /// </summary>
    internal static unsafe CDirectoryItem* GetFirstItem(wb* e)
    {
        CDirectoryItem** ptr = (CDirectoryItem**)(*(int*)((long)e + 8L));
        if ((uint)ptr > (uint)(*(int*)((long)e + 12L)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)ptr >= (uint)(*(int*)((long)e + 12L)))
        {
            _invalid_parameter_noinfo();
        }
        return (CDirectoryItem*)(*(int*)ptr);
    }

    /// <summary>
    /// Same steps and result as GetFirstItem.
    /// </summary>
    internal unsafe static CDirectoryItem* GetFirstItemConst(wb* e)
    {
        CDirectoryItem** ptr = (CDirectoryItem**)(*(int*)((long)e + 8L));
        if ((uint)ptr > (uint)(*(int*)((long)e + 12L)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)ptr >= (uint)(*(int*)((long)e + 12L)))
        {
            _invalid_parameter_noinfo();
        }
        return (CDirectoryItem*)(*(int*)ptr);
    }

    /// <summary>
    /// The last element comes from kig applied to the array at offset 4; GetLastItemConst does the
    /// same through qtw.
    /// </summary>
    internal static unsafe CDirectoryItem* GetLastItem(wb* e)
    {
        return (CDirectoryItem*)(*(int*)kig((xv*)((long)e + 4L)));
    }

    internal unsafe static CDirectoryItem* GetLastItemConst(wb* e)
    {
        return (CDirectoryItem*)(*(int*)qtw((xv*)((long)e + 4L)));
    }

    internal static unsafe void DestroyIterator(wc* e)
    {
    }

    /// <summary>
    /// Zeroes begin, end and capacity-end at offsets 4, 8 and 12, the state that GetCount, IsEmpty
    /// and GetCapacity read as no storage.
    /// </summary>
    internal unsafe static xv* InitVector(xv* e)
    {
        *(int*)((long)e + 4L) = 0;
        *(int*)((long)e + 8L) = 0;
        *(int*)((long)e + 12L) = 0;
        return e;
    }

    /// <summary>
    /// Releases the block at begin, if any, with delete and zeroes all three words, so a second
    /// call finds begin zero and deletes nothing.
    /// </summary>
    internal static unsafe void DestroyVector(xv* e)
    {
        uint num = (uint)(*(int*)((long)e + 4L));
        if (num != 0u)
        {
            delete((void*)num);
        }
        *(int*)((long)e + 4L) = 0;
        *(int*)((long)e + 8L) = 0;
        *(int*)((long)e + 12L) = 0;
    }

    /// <summary>
    /// Fills the iterator at h with the container address in its first word and the begin position
    /// in its second, after checking that begin is not past end.
    /// </summary>
    internal static unsafe uc* Begin(xv* e, uc* h)
    {
        CDirectoryItem** ptr = (CDirectoryItem**)(*(int*)((long)e + 4L));
        *(int*)h = 0;
        if ((uint)ptr > (uint)(*(int*)((long)e + 8L)))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)h = (int)e;
        *(int*)((long)h + 4L) = (int)ptr;
        return h;
    }

    internal unsafe static uc* End(xv* e, uc* h)
    {
        CDirectoryItem** ptr = (CDirectoryItem**)(*(int*)((long)e + 8L));
        *(int*)h = 0;
        if ((uint)(*(int*)((long)e + 4L)) > (uint)ptr)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)h = (int)e;
        *(int*)((long)h + 4L) = (int)ptr;
        return h;
    }

    /// <summary>
    /// Uses the same count rule as on wb, applied to begin at offset 4 and end at offset 8.
    /// </summary>
    internal unsafe static uint GetCount(xv* e)
    {
        uint num = (uint)(*(int*)((long)e + 4L));
        int result;
        if (num == 0u)
        {
            result = 0;
        }
        else
        {
            result = *(int*)((long)e + 8L) - (int)num >> 2;
        }
        return (uint)result;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool IsEmpty(xv* e)
    {
        uint num = (uint)(*(int*)((long)e + 4L));
        return num == 0u || *(int*)((long)e + 8L) - (int)num >> 2 == 0;
    }

    /// <summary>
    /// Returns the address of slot _Pos after checking that storage exists and that _Pos is below
    /// the count. Example: with begin 1000 and 3 elements, _Pos 2 passes and returns 1008, while
    /// _Pos 3 is reported as invalid.
    /// </summary>
    internal unsafe static CDirectoryItem** At(xv* e, uint _Pos)
    {
        uint num = (uint)(*(int*)((long)e + 4L));
        bool flag = false;
        if (num != 0u)
        {
            int num2 = *(int*)((long)e + 8L) - (int)num >> 2;
            if (_Pos < (uint)num2)
            {
                flag = true;
            }
        }
        if (!flag)
        {
            _invalid_parameter_noinfo();
        }
        return (CDirectoryItem**)((int)(_Pos * 4u) + *(int*)((long)e + 4L));
    }

    internal static unsafe CDirectoryItem** AtConst(xv* e, uint _Pos)
    {
        uint num = (uint)(*(int*)((long)e + 4L));
        bool flag = false;
        if (num != 0u)
        {
            int num2 = *(int*)((long)e + 8L) - (int)num >> 2;
            if (_Pos < (uint)num2)
            {
                flag = true;
            }
        }
        if (!flag)
        {
            _invalid_parameter_noinfo();
        }
        return (CDirectoryItem**)((int)(_Pos * 4u) + *(int*)((long)e + 4L));
    }

    /// <summary>
    /// Returns the address of the first slot, not the item in it; an empty array is reported as
    /// invalid.
    /// </summary>
    internal static unsafe CDirectoryItem** Front(xv* e)
    {
        CDirectoryItem** ptr = (CDirectoryItem**)(*(int*)((long)e + 4L));
        if ((uint)ptr > (uint)(*(int*)((long)e + 8L)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)ptr >= (uint)(*(int*)((long)e + 8L)))
        {
            _invalid_parameter_noinfo();
        }
        return ptr;
    }

    internal static unsafe CDirectoryItem** FrontConst(xv* e)
    {
        CDirectoryItem** ptr = (CDirectoryItem**)(*(int*)((long)e + 4L));
        if ((uint)ptr > (uint)(*(int*)((long)e + 8L)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)ptr >= (uint)(*(int*)((long)e + 8L)))
        {
            _invalid_parameter_noinfo();
        }
        return ptr;
    }

    /// <summary>
    /// Zeroes the words first, so a zero request leaves the array with no storage and returns
    /// false. Capacities above 1073741823 go to kiw first; that is the largest count whose byte
    /// size still fits in 32 bits (1073741823 * 4 = 4294967292). Storage comes from kiy, and begin
    /// and end both point at it, so the array starts empty. Capacity-end lies _Capacity slots
    /// further on; 5 slots at 2000 end at 2020.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool Allocate(xv* e, uint _Capacity)
    {
        *(int*)((long)e + 4L) = 0;
        *(int*)((long)e + 8L) = 0;
        *(int*)((long)e + 12L) = 0;
        bool result;
        if (_Capacity == 0u)
        {
            result = false;
        }
        else
        {
            if (1073741823u < _Capacity)
            {
                kiw();
            }
            CDirectoryItem** ptr = kiy((zl*)e, _Capacity);
            *(int*)((long)e + 4L) = (int)ptr;
            *(int*)((long)e + 8L) = (int)ptr;
            *(int*)((long)e + 12L) = (int)((int)_Capacity * 4 + (long)ptr);
            result = true;
        }
        return result;
    }

    /// <summary>
    /// Does the same as DestroyVector.
    /// </summary>
    internal static unsafe void Tidy(xv* e)
    {
        uint num = (uint)(*(int*)((long)e + 4L));
        if (num != 0u)
        {
            delete((void*)num);
        }
        *(int*)((long)e + 4L) = 0;
        *(int*)((long)e + 8L) = 0;
        *(int*)((long)e + 12L) = 0;
    }

    internal unsafe static bet* InitAllocatorBase(bet* e, zl* _Al)
    {
        return e;
    }

    internal static unsafe zl* InitAllocator(zl* e)
    {
        return e;
    }

    [SpecialName]
    internal unsafe static zl* InitAllocator(zl* e, zl* h)
    {
        return e;
    }

    /// <summary>
    /// Both iterators must belong to the same nonzero container, or the mismatch is reported. Only
    /// their positions are then compared; AreEqual applies the same check.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool AreNotEqual(yj* e, yj* _Right)
    {
        uint num = (uint)(*(int*)e);
        if (num == 0u || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (sbyte)((*(int*)((long)e + 4L) != *(int*)((long)_Right + 4L)) ? 1 : 0) != 0;
    }

    /// <summary>
    /// Capacity is capacity-end minus begin in 4-byte slots, or 0 when there is no storage.
    /// </summary>
    internal static unsafe uint GetCapacity(xv* e)
    {
        uint num = (uint)(*(int*)((long)e + 4L));
        int result;
        if (num == 0u)
        {
            result = 0;
        }
        else
        {
            result = *(int*)((long)e + 12L) - (int)num >> 2;
        }
        return (uint)result;
    }

    internal static unsafe yj* Begin(xv* e, yj* h)
    {
        CDirectoryItem** ptr = (CDirectoryItem**)(*(int*)((long)e + 4L));
        *(int*)h = 0;
        if ((uint)ptr > (uint)(*(int*)((long)e + 8L)))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)h = (int)e;
        *(int*)((long)h + 4L) = (int)ptr;
        return h;
    }

    internal unsafe static yj* End(xv* e, yj* h)
    {
        CDirectoryItem** ptr = (CDirectoryItem**)(*(int*)((long)e + 8L));
        *(int*)h = 0;
        if ((uint)(*(int*)((long)e + 4L)) > (uint)ptr)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)h = (int)e;
        *(int*)((long)h + 4L) = (int)ptr;
        return h;
    }

    /// <summary>
    /// The same ceiling that Allocate enforces.
    /// </summary>
    internal static unsafe uint GetMaxSize(xv* e)
    {
        return 1073741823u;
    }

    /// <summary>
    /// The slots hold plain pointers, so no per-element work is done and the items stay alive; the
    /// other DestroyRange overloads are empty too.
    /// </summary>
    internal static unsafe void DestroyRange(xv* e, CDirectoryItem** _First, CDirectoryItem** _Last)
    {
    }

    /// <summary>
    /// Writes the pointer in *_Val into _Count consecutive slots from _Ptr and returns the address
    /// just past them. _Count 0 writes nothing and returns _Ptr. Example: _Ptr 3000 and _Count 2
    /// fill 3000 and 3004 and return 3008.
    /// </summary>
    internal static unsafe CDirectoryItem** FillUninitialized(xv* e, CDirectoryItem** _Ptr, uint _Count, CDirectoryItem** _Val)
    {
        CDirectoryItem** ptr = _Ptr;
        uint num = _Count;
        if (0u < _Count)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                num -= 1u;
                ptr = (CDirectoryItem**)((long)ptr + 4L);
            }
            while (num > 0u);
        }
        return (CDirectoryItem**)((int)(_Count * 4u) + (long)_Ptr);
    }

    /// <summary>
    /// Releases the whole block with delete; count is not used.
    /// </summary>
    internal static unsafe void Deallocate(zl* e, CDirectoryItem** _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    /// <summary>
    /// Builds an iterator only for a position within the container's begin and end words (offsets 4
    /// and 8 of _Pvector), end included. A null container or an outside position is reported. The
    /// container address goes in the first word and the position in the second.
    /// </summary>
    internal static unsafe uc* InitIterator(uc* e, CDirectoryItem** _Ptr, _Container_base* _Pvector)
    {
        *(int*)e = 0;
        if (_Pvector == null || (uint)(*(int*)((long)_Pvector + 4L)) > (uint)_Ptr || (uint)_Ptr > (uint)(*(int*)((long)_Pvector + 8L)))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)e = (int)_Pvector;
        *(int*)((long)e + 4L) = (int)_Ptr;
        return e;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool AreEqual(yj* e, yj* _Right)
    {
        uint num = (uint)(*(int*)e);
        if (num == 0u || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (sbyte)((*(int*)((long)e + 4L) == *(int*)((long)_Right + 4L)) ? 1 : 0) != 0;
    }

    internal static unsafe uint GetMaxSize(zl* e)
    {
        return 1073741823u;
    }

    /// <summary>
    /// Gives the distance in elements between two positions of the same container: the byte
    /// difference shifted right by 2, so 1012 minus 1000 gives 3.
    /// </summary>
    internal static unsafe int Difference(uc* e, yj* _Right)
    {
        uint num = (uint)(*(int*)e);
        if (num == 0u || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((long)e + 4L) - *(int*)((long)_Right + 4L) >> 2;
    }

    internal unsafe static yj* InitIterator(yj* e, CDirectoryItem** _Ptr, _Container_base* _Pvector)
    {
        *(int*)e = 0;
        if (_Pvector == null || (uint)(*(int*)((long)_Pvector + 4L)) > (uint)_Ptr || (uint)_Ptr > (uint)(*(int*)((long)_Pvector + 8L)))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)e = (int)_Pvector;
        *(int*)((long)e + 4L) = (int)_Ptr;
        return e;
    }

    /// <summary>
    /// Zeroes the first word only.
    /// </summary>
    internal static unsafe zy* InitContainer(zy* e)
    {
        *(int*)e = 0;
        return e;
    }

    internal static unsafe int Difference(yj* e, yj* _Right)
    {
        uint num = (uint)(*(int*)e);
        if (num == 0u || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((long)e + 4L) - *(int*)((long)_Right + 4L) >> 2;
    }

    /// <summary>
    /// Copies the slots of [_First, _Last) to _Dest with memmove_s, which tolerates overlap, and
    /// returns the address just past the copied slots. An empty range skips the copy and returns
    /// _Dest.
    /// </summary>
    internal static unsafe CDirectoryItem** CopyItems(CDirectoryItem** _First, CDirectoryItem** _Last, CDirectoryItem** _Dest)
    {
        int num = (int)((long)_Last - (long)_First >> 2);
        int num2 = num * 4;
        CDirectoryItem** ptr = (CDirectoryItem**)((long)num2 + (long)_Dest);
        if (num > 0)
        {
            memmove_s((void*)_Dest, (uint)num2, (void*)_First, (uint)num2);
        }
        return ptr;
    }

    internal static unsafe void DestroyRange(CDirectoryItem** _First, CDirectoryItem** _Last, zl* _Al)
    {
    }

    internal unsafe static void FillUninitialized(CDirectoryItem** _First, uint _Count, CDirectoryItem** _Val, zl* _Al)
    {
        CDirectoryItem** ptr = _First;
        uint num = _Count;
        if (0u < _Count)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                num -= 1u;
                ptr = (CDirectoryItem**)((long)ptr + 4L);
            }
            while (num > 0u);
        }
    }

    /// <summary>
    /// Uses the same byte arithmetic and memmove_s copy as CopyItems; the array at e is not read.
    /// </summary>
    internal static unsafe CDirectoryItem** MoveItems(xv* e, CDirectoryItem** _First, CDirectoryItem** _Last, CDirectoryItem** _Ptr)
    {
        uint num = (uint)((long)_Last - (long)_First >> 2);
        int num2 = (int)num * 4;
        CDirectoryItem** ptr = (CDirectoryItem**)((long)num2 + (long)_Ptr);
        if (num > 0u)
        {
            memmove_s((void*)_Ptr, (uint)num2, (void*)_First, (uint)num2);
        }
        return ptr;
    }

    /// <summary>
    /// Writes *_Val into every slot from _First up to _Last; equal bounds write nothing.
    /// </summary>
    internal static unsafe void FillItems(CDirectoryItem** _First, CDirectoryItem** _Last, CDirectoryItem** _Val)
    {
        CDirectoryItem** ptr = _First;
        if (_First != _Last)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                ptr = (CDirectoryItem**)((long)ptr + 4L);
            }
            while (ptr != _Last);
        }
    }

    /// <summary>
    /// Treats _Dest as the end of the target. The start is _Dest less the range size, and one
    /// memmove_s moves the whole block there, so overlap does not spoil it. Example: 3 slots with
    /// _Dest 2020 land at 2008, and 2008 is returned.
    /// </summary>
    internal static unsafe CDirectoryItem** CopyItemsBackward(CDirectoryItem** _First, CDirectoryItem** _Last, CDirectoryItem** _Dest)
    {
        int num = (int)((long)_Last - (long)_First >> 2);
        int num2 = num * 4;
        CDirectoryItem** ptr = (CDirectoryItem**)((long)_Dest - (long)num2);
        if (num > 0)
        {
            memmove_s((void*)ptr, (uint)num2, (void*)_First, (uint)num2);
        }
        return ptr;
    }

    /// <summary>
    /// Unwraps an iterator by returning the slot pointer stored in its first word.
    /// </summary>
    internal unsafe static CDirectoryItem** CheckedBase(CDirectoryItem*** _It)
    {
        return (CDirectoryItem**)(*(int*)_It);
    }

    /// <summary>
    /// GetIteratorCategory and GetPointerCategory return tag values only. The scalar tag matches
    /// the CopyItems overload below, which moves pointer slots with memmove_s, while the CString
    /// copies take the non-scalar tag.
    /// </summary>
    internal static unsafe random_access_iterator_tag* GetIteratorCategory(random_access_iterator_tag* e, CDirectoryItem*** h, CDirectoryItem*** s)
    {
        return e;
    }

    internal static unsafe _Scalar_ptr_iterator_tag GetPointerCategory(CDirectoryItem*** _First1, CDirectoryItem*** _First2)
    {
        return default(_Scalar_ptr_iterator_tag);
    }

    /// <summary>
    /// Does the same work as the three-argument CopyItems.
    /// </summary>
    internal unsafe static CDirectoryItem** CopyItems(CDirectoryItem** _First, CDirectoryItem** _Last, CDirectoryItem** _Dest, random_access_iterator_tag iteratorTag, _Scalar_ptr_iterator_tag pointerTag, _Range_checked_iterator_tag rangeTag)
    {
        int num = (int)((long)_Last - (long)_First >> 2);
        int num2 = num * 4;
        CDirectoryItem** ptr = (CDirectoryItem**)((long)num2 + (long)_Dest);
        if (num > 0)
        {
            memmove_s((void*)_Dest, (uint)num2, (void*)_First, (uint)num2);
        }
        return ptr;
    }

    internal static unsafe void DestroyRange(CDirectoryItem** _First, CDirectoryItem** _Last, zl* _Al, _Scalar_ptr_iterator_tag pointerTag)
    {
    }

    /// <summary>
    /// Runs the same loop as FillUninitialized on xv but returns nothing; the allocator and tag
    /// arguments are not used.
    /// </summary>
    internal static unsafe void FillUninitialized(CDirectoryItem** _First, uint _Count, CDirectoryItem** _Val, zl* allocator, _Scalar_ptr_iterator_tag pointerTag, _Range_checked_iterator_tag rangeTag)
    {
        CDirectoryItem** ptr = _First;
        uint num = _Count;
        if (0u < _Count)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                num -= 1u;
                ptr = (CDirectoryItem**)((long)ptr + 4L);
            }
            while (num > 0u);
        }
    }
}

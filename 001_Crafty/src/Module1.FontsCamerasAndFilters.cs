/*
 * Gives flat, pointer-based access to engine objects by reading and writing fields at fixed byte
 * offsets from each object's base pointer. It covers cameras, engine timing, the null, sprite and
 * WGL fonts, configuration and game-info records, filter lists, file-system items and the file
 * system's lock, plus small list and vector helpers. Pointers are stored as 4-byte ints, so every
 * layout here assumes 32-bit addresses. Element strides come from the layouts: a CString is 12
 * bytes, so a CString array divides its byte span by 12, while pointer arrays shift it right by 2.
 * Checked accessors report bad indexes or mismatched iterators through _invalid_parameter_noinfo
 * before they dereference anything.
 */
using System;
using System.Runtime.InteropServices;
using Crafty.Collections;
using Crafty.Configuration;
using Crafty.Configuration.GameInfo;
using Crafty.Configuration.Specifications;
using Crafty.Diagnostics;
using Crafty.Engine;
using Crafty.Engine.Cameras;
using Crafty.Engine.Fonts;
using Crafty.Events;
using Crafty.FileSystem;
using Crafty.FileSystem.DirectoryItems;
using Crafty.FileSystem.MountPoints;
using Crafty.FileSystem.ReferenceItems;
using Crafty.IO.Readers;
using Crafty.Types;

internal partial class Module1
{
    /// <summary>
    /// Builds the look-at target as the position at offsets 16..24 plus (cos yaw, sin yaw, -tan
    /// pitch), with yaw at 60 and pitch at 64, both in radians. Example: position (2, 3, 0), yaw 0
    /// and pitch 0 give a target of (3, 3, 0). The offset is not normalised, so as pitch nears ±π/2
    /// its z part grows without bound.
    /// </summary>
    internal unsafe static void FreeLookCameraUpdateTarget(CFreeLookCamera* self)
    {
        float yaw = *(float*)((byte*)self + 60);
        *(float*)((byte*)self + 28) = *(float*)((byte*)self + 16) + (float)Math.Cos((double)yaw);
        yaw = *(float*)((byte*)self + 60);
        *(float*)((byte*)self + 32) = *(float*)((byte*)self + 20) + (float)Math.Sin((double)yaw);
        float pitch = *(float*)((byte*)self + 64);
        *(float*)((byte*)self + 36) = *(float*)((byte*)self + 24) - (float)Math.Tan((double)pitch);
    }

    /// <summary>
    /// Subtracts in place, component by component, and returns self so calls can be chained.
    /// Example: (5, 3, 1) minus (1, 1, 1) leaves self as (4, 2, 0).
    /// </summary>
    internal unsafe static CVector3* Vector3Subtract(CVector3* self, CVector3* Vector)
    {
        *(float*)self -= *(float*)Vector;
        *(float*)((byte*)self + 4) -= *(float*)((byte*)Vector + 4);
        *(float*)((byte*)self + 8) -= *(float*)((byte*)Vector + 8);
        return self;
    }

    internal unsafe static ECameraType ModelLookCameraGetCameraType(CModelLookCamera* self)
    {
        return ECameraType.MODEL_LOOK;
    }

    /// <summary>
    /// Returns 1 for MODEL_LOOK and also for FREE_LOOK, and 0 for every other camera type.
    /// </summary>
    internal unsafe static byte ModelLookCameraSupportsType(CModelLookCamera* self, ECameraType eCameraType)
    {
        return (byte)((eCameraType != ECameraType.MODEL_LOOK && eCameraType != ECameraType.FREE_LOOK) ? 0 : 1);
    }

    internal unsafe static ECameraType OrthoCameraGetCameraType(COrthoCamera* self)
    {
        return ECameraType.ORTHOGONAL_2D;
    }

    /// <summary>
    /// Only ORTHOGONAL_2D is accepted.
    /// </summary>
    internal unsafe static byte OrthoCameraSupportsType(COrthoCamera* self, ECameraType eCameraType)
    {
        return (byte)((eCameraType == ECameraType.ORTHOGONAL_2D) ? 1 : 0);
    }

    /// <summary>
    /// Frame time is the float at offset 36; total time is the neighbouring float at 40.
    /// </summary>
    internal unsafe static float EngineGetFrameTime(CEngine* self)
    {
        return *(float*)((byte*)self + 36);
    }

    internal unsafe static float EngineGetTotalTime(CEngine* self)
    {
        return *(float*)((byte*)self + 40);
    }

    /// <summary>
    /// Undoes a matching push on both stacks: it pops the projection matrix first and then the
    /// modelview matrix. Each stack must already hold a pushed matrix, or OpenGL reports a stack
    /// underflow.
    /// </summary>
    internal unsafe static void OrthoCameraEnd(COrthoCamera* self)
    {
        glMatrixMode(5889U);
        glPopMatrix();
        glMatrixMode(5888U);
        glPopMatrix();
    }

    /// <summary>
    /// Does nothing, so an orthographic camera has no per-frame state to refresh.
    /// </summary>
    internal unsafe static void OrthoCameraUpdate(COrthoCamera* self)
    {
    }

    /// <summary>
    /// Returns the byte flag at offset 4; nonzero means loaded.
    /// </summary>
    internal unsafe static byte FontIsLoaded(CFont* self)
    {
        return *((byte*)self + 4);
    }

    /// <summary>
    /// Returns -1 for any reader and never reads from it.
    /// </summary>
    internal unsafe static int FontFactoryIdentify(CFontFactory* self, IReader* Reader)
    {
        return -1;
    }

    internal unsafe static EFontType NullFontGetFontType(CNullFont* self)
    {
        return EFontType.NULL_FONT;
    }

    internal unsafe static void NullFontUnload(CNullFont* self)
    {
    }

    /// <summary>
    /// Every null-font metric is zero and its print and unload do nothing, so text laid out with it
    /// takes up no space.
    /// </summary>
    internal unsafe static uint NullFontGetStringWidth(CNullFont* self, sbyte* lpString, uint uiLength)
    {
        return 0U;
    }

    internal unsafe static uint NullFontGetHeight(CNullFont* self)
    {
        return 0U;
    }

    internal unsafe static void NullFontPrint(CNullFont* self, CString* Text, int iXPos, int iYPos, CColor3* Color)
    {
    }

    /// <summary>
    /// The name CString starts at offset 0, so the object pointer itself is returned.
    /// </summary>
    internal unsafe static CString* ApplicationGetName(CApplication* self)
    {
        return (CString*)self;
    }

    /// <summary>
    /// The value CString sits at offset 12, directly after a 12-byte CString at offset 0.
    /// </summary>
    internal unsafe static CString* PropertyGetValue(CProperty* self)
    {
        return (CString*)((byte*)self + 12);
    }

    /// <summary>
    /// The root group pointer is stored as an int at offset 0; it is returned as stored, without a
    /// null check.
    /// </summary>
    internal unsafe static CGroup* SpecificationGetRoot(CSpecification* self)
    {
        return (CGroup*)(*(int*)self);
    }

    internal unsafe static EFontType SpriteFontGetFontType(CSpriteFont* self)
    {
        return EFontType.SPRITE_FONT;
    }

    /// <summary>
    /// Zeroing the list base and the texture name after deleting them means a second unload skips
    /// glDeleteLists and glDeleteTextures. Texture name 0 is never passed to glDeleteTextures.
    /// </summary>
    internal unsafe static void SpriteFontUnload(CSpriteFont* self)
    {
        // The 128 display lists starting at this base cover character codes 0..127, the same range
        // that SpriteFontPrint dispatches.
        uint listBase = (uint)(*(int*)((byte*)self + 56));
        if (listBase != 0U)
        {
            glDeleteLists(listBase, 128);
            *(int*)((byte*)self + 56) = 0;
        }
        // The texture name is at offset 52, the field SpriteFontPrint binds before drawing.
        uint* texture = (uint*)((byte*)self + 52);
        if (*(int*)texture != 0)
        {
            glDeleteTextures(1, texture);
            *texture = 0U;
        }
    }

    /// <summary>
    /// Adds, for each of the first uiLength bytes, the int that opens that character's 16-byte
    /// entry, which starts at offset 68. Bytes that are negative as sbyte (128..255) add nothing.
    /// The loop does not stop at a terminator. Example: for "Hi" it adds the ints at 68+72*16=1220
    /// and 68+105*16=1748.
    /// </summary>
    internal unsafe static uint SpriteFontGetStringWidth(CSpriteFont* self, sbyte* lpString, uint uiLength)
    {
        uint width = 0U;
        uint index = 0U;
        if (0U < uiLength)
        {
            do
            {
                sbyte character = lpString[index];
                if (character >= 0 && character <= 127)
                {
                    width = (uint)(*(int*)((byte*)self + character * 16 + 68)) + width;
                }
                index += 1U;
            }
            while (index < uiLength);
        }
        return width;
    }

    internal unsafe static uint SpriteFontGetHeight(CSpriteFont* self)
    {
        return (uint)(*(int*)((byte*)self + 48));
    }

    /// <summary>
    /// Draws a NUL-terminated string from the buffer at Text+8 and ignores the stored length at
    /// offset 0. It sets the colour, binds the font texture, turns on alpha blending and translates
    /// to the start point. Each glyph is drawn by calling its display list.
    /// </summary>
    internal unsafe static void SpriteFontPrint(CSpriteFont* self, CString* Text, int iXPos, int iYPos, CColor3* Color)
    {
        glColor3ub(*(byte*)Color, *((byte*)Color + 1), *((byte*)Color + 2));
        glEnable(3553U);
        glBindTexture(3553U, (uint)(*(int*)((byte*)self + 52)));
        glEnable(3042U);
        // This is standard alpha blending: source alpha and one minus source alpha.
        glBlendFunc(770U, 771U);
        // The matrix pushed here is popped after the loop; a newline pops and re-pushes it, so the
        // stack depth stays balanced.
        glPushMatrix();
        float xPos = (float)iXPos;
        glTranslatef(xPos, (float)iYPos, 0f);
        sbyte* position = (sbyte*)(*(int*)((byte*)Text + 8));
        sbyte character = *position;
        if (character != 0)
        {
            do
            {
                if (character >= 0 && character <= 127)
                {
                    // A newline moves down by the height at offset 48 and restarts at the original
                    // x. Example: with height 16, printing "a\nb" at y 10 puts "b" at y 26.
                    if (character == 10)
                    {
                        glPopMatrix();
                        iYPos = *(int*)((byte*)self + 48) + iYPos;
                        glPushMatrix();
                        glTranslatef(xPos, (float)iYPos, 0f);
                    }
                    else if (*(int*)((byte*)self + character * 16 + 68) != 0)
                    {
                        // The display list for a character is the list base plus its code.
                        // Characters whose width is zero are skipped, so they draw nothing.
                        glCallList((uint)(character + *(int*)((byte*)self + 56)));
                    }
                }
                position += 1;
                character = *position;
            }
            while (character != 0);
        }
        // Restores the state the method changed: blending off, texture unbound and disabled, and
        // the colour reset to white for the next caller.
        glPopMatrix();
        glDisable(3042U);
        glBindTexture(3553U, 0U);
        glDisable(3553U);
        glColor3ub(byte.MaxValue, byte.MaxValue, byte.MaxValue);
    }

    /// <summary>
    /// Fills result as an iterator whose container field at offset 0 is the embedded list at
    /// self+4. Its node field at offset 4 is copied from the list's own offset 4.
    /// </summary>
    internal unsafe static std.ud.uf* End(vm* self, std.ud.uf* result)
    {
        std.ud* list = (std.ud*)((byte*)self + 4);
        *(int*)((byte*)result + 4) = *(int*)((byte*)list + 4);
        *(int*)result = (int)list;
        return result;
    }

    /// <summary>
    /// Both iterators must belong to the same non-null container, or the mismatch is reported.
    /// After that, they differ exactly when their node pointers at offset 4 differ.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool AreNotEqual(std.ud.ue* self, std.ud.ue* _Right)
    {
        uint container = (uint)(*(int*)self);
        if (container == 0U || (int)container != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)self + 4) != *(int*)((byte*)_Right + 4);
    }

    /// <summary>
    /// The next-node link is the node's first field, so the node pointer itself is the address of
    /// that link.
    /// </summary>
    internal unsafe static std.xw._Node** NextNode(std.xw._Node* _Pnode)
    {
        return (std.xw._Node**)_Pnode;
    }

    /// <summary>
    /// Each node holds its CProperty pointer at offset 8.
    /// </summary>
    internal unsafe static CProperty** NodeValue(std.xw._Node* _Pnode)
    {
        return (CProperty**)((byte*)_Pnode + 8);
    }

    /// <summary>
    /// Builds an end iterator directly on a list. The node is taken from the list's offset 4, the
    /// same way the vm overload does.
    /// </summary>
    internal unsafe static std.ud.uf* End(std.ud* self, std.ud.uf* result)
    {
        *(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
        *(int*)result = (int)self;
        return result;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool AreEqual(std.ud.ue* self, std.ud.ue* _Right)
    {
        uint container = (uint)(*(int*)self);
        if (container == 0U || (int)container != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)self + 4) == *(int*)((byte*)_Right + 4);
    }

    /// <summary>
    /// Clears the container field and stores the node, then reports a null list before recording it
    /// as the owner. Iterator comparisons later depend on that owner field.
    /// </summary>
    internal unsafe static std.ud.ue* Construct(std.ud.ue* self, std.xw._Node* _Pnode, std.ud* _Plist)
    {
        *(int*)self = 0;
        *(int*)((byte*)self + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)self = (int)_Plist;
        return self;
    }

    internal unsafe static std.ud.uf* Construct(std.ud.uf* self, std.xw._Node* _Pnode, std.ud* _Plist)
    {
        *(int*)self = 0;
        *(int*)((byte*)self + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)self = (int)_Plist;
        return self;
    }

    /// <summary>
    /// Clears only the first int field.
    /// </summary>
    internal unsafe static std.zg* Construct(std.zg* self)
    {
        *(int*)self = 0;
        return self;
    }

    internal unsafe static EFontType WGLFontGetFontType(CWGLFont* self)
    {
        return EFontType.WGL_FONT;
    }

    /// <summary>
    /// Deletes the 128 lists and zeroes the base, so unloading twice skips the delete.
    /// </summary>
    internal unsafe static void WGLFontUnload(CWGLFont* self)
    {
        uint listBase = (uint)(*(int*)((byte*)self + 28));
        if (listBase != 0U)
        {
            glDeleteLists(listBase, 128);
            *(int*)((byte*)self + 28) = 0;
        }
    }

    /// <summary>
    /// Works like the sprite version, but the table of per-character widths is plain ints, 4 bytes
    /// apart, starting at offset 36. Example: 'A' (65) reads offset 36+65*4=296.
    /// </summary>
    internal unsafe static uint WGLFontGetStringWidth(CWGLFont* self, sbyte* lpString, uint uiLength)
    {
        uint width = 0U;
        uint index = 0U;
        if (0U < uiLength)
        {
            do
            {
                sbyte character = lpString[index];
                if (character >= 0 && character <= 127)
                {
                    width = (uint)(*(int*)((byte*)self + character * 4 + 36)) + width;
                }
                index += 1U;
            }
            while (index < uiLength);
        }
        return width;
    }

    /// <summary>
    /// The height is the int at offset 32, separate from the offset at 24 that WGLFontPrint adds to
    /// y.
    /// </summary>
    internal unsafe static uint WGLFontGetHeight(CWGLFont* self)
    {
        return (uint)(*(int*)((byte*)self + 32));
    }

    /// <summary>
    /// Uses raster-position text: the position is y plus the int at offset 24. The text is then
    /// emitted with one glCallLists over exactly the CString's length at offset 0, as unsigned
    /// bytes from the buffer at offset 8. Unlike SpriteFontPrint, newlines are not handled; every
    /// byte is dispatched as list base plus its value.
    /// </summary>
    internal unsafe static void WGLFontPrint(CWGLFont* self, CString* Text, int iXPos, int iYPos, CColor3* Color)
    {
        glColor3ub(*(byte*)Color, *((byte*)Color + 1), *((byte*)Color + 2));
        glRasterPos2i(iXPos, *(int*)((byte*)self + 24) + iYPos);
        // Saves the list attributes so that the glListBase call below is undone by glPopAttrib.
        glPushAttrib(131072U);
        glListBase((uint)(*(int*)((byte*)self + 28)));
        glCallLists(*(int*)Text, 5121U, (void*)(*(int*)((byte*)Text + 8)));
        glPopAttrib();
        // Puts the raster position back to the origin and the colour back to white once drawing is
        // done.
        glRasterPos2i(0, 0);
        glColor3ub(byte.MaxValue, byte.MaxValue, byte.MaxValue);
    }

    /// <summary>
    /// Passes straight through to the ANSI GetTextMetricsA, which returns nonzero on success.
    /// </summary>
    internal unsafe static int GetTextMetrics(HDC__* hdc, tagTEXTMETRICA* lptm)
    {
        return GetTextMetricsA(hdc, lptm);
    }

    /// <summary>
    /// Hands the call to jrx, reinterpreting self as mx*.
    /// </summary>
    internal unsafe static void ConfigurationRemoveGroup(CConfiguration* self, CString* Group)
    {
        jrx((mx*)self, Group);
    }

    /// <summary>
    /// A directory item keeps its mount point pointer at 4, its name CString at 8, and pointers to
    /// its folder and file collections at 24 and 28.
    /// </summary>
    internal unsafe static CString* DirectoryItemGetName(CDirectoryItem* self)
    {
        return (CString*)((byte*)self + 8);
    }

    internal unsafe static CDirectoryCollection* DirectoryItemGetFolders(CDirectoryItem* self)
    {
        return (CDirectoryCollection*)(*(int*)((byte*)self + 24));
    }

    internal unsafe static CDirectoryCollection* DirectoryItemGetFiles(CDirectoryItem* self)
    {
        return (CDirectoryCollection*)(*(int*)((byte*)self + 28));
    }

    internal unsafe static CMountPoint* DirectoryItemGetMountPoint(CDirectoryItem* self)
    {
        return (CMountPoint*)(*(int*)((byte*)self + 4));
    }

    /// <summary>
    /// Each of these filter getters returns the object base, because the string it wants is the
    /// first field.
    /// </summary>
    internal unsafe static CString* RootFilterGetRoot(CRootFilter* self)
    {
        return (CString*)self;
    }

    internal unsafe static CString* FileFilterGetFile(CFileFilter* self)
    {
        return (CString*)self;
    }

    internal unsafe static CString* RootAndFileFilterGetRoot(CRootAndFileFilter* self)
    {
        return (CString*)self;
    }

    /// <summary>
    /// The file string follows the 12-byte root string.
    /// </summary>
    internal unsafe static CString* RootAndFileFilterGetFile(CRootAndFileFilter* self)
    {
        return (CString*)((byte*)self + 12);
    }

    /// <summary>
    /// CFilters holds three 20-byte lists back to back, at offsets 0, 20 and 40.
    /// </summary>
    internal unsafe static vq* FiltersGetRootFilters(CFilters* self)
    {
        return (vq*)self;
    }

    internal unsafe static vr* FiltersGetFileFilters(CFilters* self)
    {
        return (vr*)((byte*)self + 20);
    }

    internal unsafe static vs* FiltersGetRootAndFileFilters(CFilters* self)
    {
        return (vs*)((byte*)self + 40);
    }

    /// <summary>
    /// A game's name is at 0, followed by two CFilters blocks at 12 and 72. Each block is 60 bytes:
    /// the three 20-byte lists.
    /// </summary>
    internal unsafe static CString* GameGetName(CGame* self)
    {
        return (CString*)self;
    }

    internal unsafe static CFilters* GameGetInclusionFilters(CGame* self)
    {
        return (CFilters*)((byte*)self + 12);
    }

    internal unsafe static CFilters* GameGetExclusionFilters(CGame* self)
    {
        return (CFilters*)((byte*)self + 72);
    }

    internal unsafe static CString* ModificationGetName(CModification* self)
    {
        return (CString*)self;
    }

    /// <summary>
    /// Game name at 12, path at 36, an enabled byte at 48, and two 20-byte lists at 64 and 84.
    /// </summary>
    internal unsafe static CString* ModificationGetGame(CModification* self)
    {
        return (CString*)((byte*)self + 12);
    }

    internal unsafe static CString* ModificationGetPath(CModification* self)
    {
        return (CString*)((byte*)self + 36);
    }

    internal unsafe static byte ModificationGetEnabled(CModification* self)
    {
        return *((byte*)self + 48);
    }

    internal unsafe static vw* ModificationGetInclusions(CModification* self)
    {
        return (vw*)((byte*)self + 64);
    }

    internal unsafe static vw* ModificationGetExclusions(CModification* self)
    {
        return (vw*)((byte*)self + 84);
    }

    /// <summary>
    /// Games are at offset 0 and modifications at 20.
    /// </summary>
    internal unsafe static wi* GameInfoGetGames(CGameInfo* self)
    {
        return (wi*)self;
    }

    internal unsafe static wk* GameInfoGetModifications(CGameInfo* self)
    {
        return (wk*)((byte*)self + 20);
    }

    /// <summary>
    /// The name string is at 4 and the parent pointer at 16; the pointer is returned as stored.
    /// </summary>
    internal unsafe static CString* ReferenceItemGetName(CReferenceItem* self)
    {
        return (CString*)((byte*)self + 4);
    }

    internal unsafe static CReferenceItem* ReferenceItemGetParent(CReferenceItem* self)
    {
        return (CReferenceItem*)(*(int*)((byte*)self + 16));
    }

    /// <summary>
    /// A reference file stores the pointer to its directory file at offset 20.
    /// </summary>
    internal unsafe static CDirectoryFile* ReferenceFileGetFile(CReferenceFile* self)
    {
        return (CDirectoryFile*)(*(int*)((byte*)self + 20));
    }

    /// <summary>
    /// Records the two pointers only; neither the item nor the profile string is copied.
    /// </summary>
    internal unsafe static CFileSystemEventArgs* Construct(CFileSystemEventArgs* self, CFileSystem* FileSystem, CDirectoryItem* Item)
    {
        *(int*)self = (int)FileSystem;
        *(int*)((byte*)self + 4) = (int)Item;
        return self;
    }

    internal unsafe static CFileSystemProfileEventArgs* Construct(CFileSystemProfileEventArgs* self, CFileSystem* FileSystem, CString* Profile)
    {
        *(int*)self = (int)FileSystem;
        *(int*)((byte*)self + 4) = (int)Profile;
        return self;
    }

    /// <summary>
    /// The constructor and Destroy for wp both leave the object unchanged.
    /// </summary>
    internal unsafe static wp* Construct(wp* self)
    {
        return self;
    }

    /// <summary>
    /// The CRITICAL_SECTION is the first field, so self is passed as it. Lock and Unlock must be
    /// paired on the same thread. Because Win32 critical sections are recursive, the owning thread
    /// may lock again.
    /// </summary>
    internal unsafe static void FileSystemLock(CFileSystem* self)
    {
        EnterCriticalSection((_RTL_CRITICAL_SECTION*)self);
    }

    internal unsafe static void FileSystemUnlock(CFileSystem* self)
    {
        LeaveCriticalSection((_RTL_CRITICAL_SECTION*)self);
    }

    internal unsafe static CDirectoryFolder* FileSystemGetRoot(CFileSystem* self)
    {
        EnterCriticalSection((_RTL_CRITICAL_SECTION*)self);
        LeaveCriticalSection((_RTL_CRITICAL_SECTION*)self);
        return (CDirectoryFolder*)(*(int*)((byte*)self + 80));
    }

    /// <summary>
    /// Calls jrg once for each of roots 0, 1 and 2 while holding the lock.
    /// </summary>
    internal unsafe static void FileSystemRefreshReferences(CFileSystem* self)
    {
        EnterCriticalSection((_RTL_CRITICAL_SECTION*)self);
        uint root = 0U;
        do
        {
            jrg(self, (EReferenceRoot)(int)root);
            root += 1U;
        }
        while (root < 3U);
        LeaveCriticalSection((_RTL_CRITICAL_SECTION*)self);
    }

    internal unsafe static void FileSystemFilterCollection(CFileSystem* self, CReferenceFolder* pRoot, CDirectoryCollection* pCollection, CString* Filter)
    {
        jrk(self, pRoot, pCollection, Filter);
    }

    /// <summary>
    /// eReferenceRoot must be 0, 1 or 2: it indexes a byte flag at 84 and a pointer at 88 plus 4
    /// times the root. If the flag is zero, jrg is called first. Example: root 2 checks the byte at
    /// 86 and returns the pointer at 96.
    /// </summary>
    internal unsafe static CReferenceFolder* FileSystemGetReferenceRoot(CFileSystem* self, EReferenceRoot eReferenceRoot)
    {
        EnterCriticalSection((_RTL_CRITICAL_SECTION*)self);
        if (*((byte*)self + (int)eReferenceRoot + 84) == 0)
        {
            jrg(self, eReferenceRoot);
        }
        LeaveCriticalSection((_RTL_CRITICAL_SECTION*)self);
        return (CReferenceFolder*)(*(int*)((byte*)self + (int)eReferenceRoot * 4 + 88));
    }

    /// <summary>
    /// wo wraps a std.yi at offset 4, so its first-element pointer is at wo+8 and its end pointer
    /// at wo+12. A null first pointer or a zero count both count as empty.
    /// </summary>
    internal unsafe static byte IsEmpty(wo* self)
    {
        uint first = (uint)(*(int*)((byte*)self + 8));
        int result;
        if (first != 0U && (*(int*)((byte*)self + 12) - (int)first) / 12 != 0)
        {
            result = 0;
        }
        else
        {
            result = 1;
        }
        return (byte)result;
    }

    /// <summary>
    /// The count is the byte span divided by the 12-byte CString size. Example: first 1000 and end
    /// 1036 give 3; a null first gives 0.
    /// </summary>
    internal unsafe static uint GetCount(wo* self)
    {
        uint first = (uint)(*(int*)((byte*)self + 8));
        int result;
        if (first == 0U)
        {
            result = 0;
        }
        else
        {
            result = (*(int*)((byte*)self + 12) - (int)first) / 12;
        }
        return (uint)result;
    }

    /// <summary>
    /// Add and Clear forward to jvq and jvs on the embedded std.yi.
    /// </summary>
    internal unsafe static void Add(wo* self, CString* Item)
    {
        jvq((std.yi*)((byte*)self + 4), Item);
    }

    internal unsafe static void Clear(wo* self)
    {
        jvs((std.yi*)((byte*)self + 4));
    }

    /// <summary>
    /// Reports an index at or past the count, or a null buffer, and otherwise returns the address
    /// first + index*12. Example: index 2 with first 1000 gives 1024.
    /// </summary>
    internal unsafe static CString* GetAt(wo* self, uint uiIndex)
    {
        uint first = (uint)(*(int*)((byte*)self + 8));
        if (first == 0U || uiIndex >= (uint)((*(int*)((byte*)self + 12) - (int)first) / 12))
        {
            _invalid_parameter_noinfo();
        }
        return (CString*)((int)(uiIndex * 12U) + *(int*)((byte*)self + 8));
    }

    internal unsafe static CString* GetAtConst(wo* self, uint uiIndex)
    {
        uint first = (uint)(*(int*)((byte*)self + 8));
        if (first == 0U || uiIndex >= (uint)((*(int*)((byte*)self + 12) - (int)first) / 12))
        {
            _invalid_parameter_noinfo();
        }
        return (CString*)((int)(uiIndex * 12U) + *(int*)((byte*)self + 8));
    }

    /// <summary>
    /// Reports the range when first is not below end, which covers both an empty list and a null
    /// one.
    /// </summary>
    internal unsafe static CString* Front(wo* self)
    {
        CString* first = (CString*)(*(int*)((byte*)self + 8));
        if ((uint)first > (uint)(*(int*)((byte*)self + 12)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)first >= (uint)(*(int*)((byte*)self + 12)))
        {
            _invalid_parameter_noinfo();
        }
        return first;
    }

    internal unsafe static CString* FrontConst(wo* self)
    {
        CString* first = (CString*)(*(int*)((byte*)self + 8));
        if ((uint)first > (uint)(*(int*)((byte*)self + 12)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)first >= (uint)(*(int*)((byte*)self + 12)))
        {
            _invalid_parameter_noinfo();
        }
        return first;
    }

    /// <summary>
    /// Back and BackConst pass the embedded std.yi to jvp and qth.
    /// </summary>
    internal unsafe static CString* Back(wo* self)
    {
        return jvp((std.yi*)((byte*)self + 4));
    }

    internal unsafe static CString* BackConst(wo* self)
    {
        return qth((std.yi*)((byte*)self + 4));
    }

    /// <summary>
    /// Returns null for a null or empty buffer instead of reporting it. Otherwise it returns the
    /// first element after repeating the bounds check.
    /// </summary>
    internal unsafe static CString* FirstOrNull(wo* self)
    {
        std.yi* vector = (std.yi*)((byte*)self + 4);
        uint first = (uint)(*(int*)((byte*)vector + 4));
        CString* result;
        if (first == 0U || (*(int*)((byte*)vector + 8) - (int)first) / 12 == 0)
        {
            result = null;
        }
        else
        {
            uint start = (uint)(*(int*)((byte*)vector + 4));
            if (start == 0U || !(0U < (uint)((*(int*)((byte*)vector + 8) - (int)start) / 12)))
            {
                _invalid_parameter_noinfo();
            }
            result = (CString*)(*(int*)((byte*)vector + 4));
        }
        return result;
    }

    internal unsafe static void Destroy(wp* self)
    {
    }

    /// <summary>
    /// Zeroes the three pointer fields at 4, 8 and 12. A fresh instance is therefore empty through
    /// the null-first path of GetCount.
    /// </summary>
    internal unsafe static std.yi* Construct(std.yi* self)
    {
        *(int*)((byte*)self + 4) = 0;
        *(int*)((byte*)self + 8) = 0;
        *(int*)((byte*)self + 12) = 0;
        return self;
    }

    /// <summary>
    /// Teardown is left to jvu.
    /// </summary>
    internal unsafe static void Destroy(std.yi* self)
    {
        jvu(self);
    }

    /// <summary>
    /// wr, wv and wz keep their element count as the int at offset 12, so emptiness is that count
    /// being zero.
    /// </summary>
    internal unsafe static byte IsEmpty(wr* self)
    {
        return (byte)((*(int*)((byte*)self + 12) != 0) ? 0 : 1);
    }

    internal unsafe static uint GetCount(wr* self)
    {
        return (uint)(*(int*)((byte*)self + 12));
    }

    internal unsafe static void Destroy(wt* self)
    {
    }

    internal unsafe static byte IsEmpty(wv* self)
    {
        return (byte)((*(int*)((byte*)self + 12) != 0) ? 0 : 1);
    }

    internal unsafe static uint GetCount(wv* self)
    {
        return (uint)(*(int*)((byte*)self + 12));
    }

    internal unsafe static void Destroy(wx* self)
    {
    }

    internal unsafe static byte IsEmpty(wz* self)
    {
        return (byte)((*(int*)((byte*)self + 12) != 0) ? 0 : 1);
    }

    internal unsafe static uint GetCount(wz* self)
    {
        return (uint)(*(int*)((byte*)self + 12));
    }

    internal unsafe static void Destroy(xb* self)
    {
    }

    /// <summary>
    /// Calls iql to tear down the contents. The object's own storage is freed only when bit 0 of
    /// flags is set, and self is returned either way.
    /// </summary>
    internal unsafe static void* DeletingDestroy(my* self, uint flags)
    {
        iql((stdext.mi*)self);
        if ((flags & 1U) != 0U)
        {
            delete((void*)self);
        }
        return (void*)self;
    }

    /// <summary>
    /// Releases the character buffer at offset 8 through qel only when the int at offset 4 is not
    /// negative. A negative value leaves the buffer alone.
    /// </summary>
    internal unsafe static void* DeletingDestroy(CString* self, uint flags)
    {
        if (*(int*)((byte*)self + 4) >= 0)
        {
            qel((void*)(*(int*)((byte*)self + 8)));
        }
        if ((flags & 1U) != 0U)
        {
            delete((void*)self);
        }
        return (void*)self;
    }

    internal unsafe static wt* Construct(wt* self)
    {
        return self;
    }

    internal unsafe static wx* Construct(wx* self)
    {
        return self;
    }

    internal unsafe static xb* Construct(xb* self)
    {
        return self;
    }

    /// <summary>
    /// iph writes its answer into result, which is returned so the call can be used as an
    /// expression.
    /// </summary>
    internal unsafe static std.lm.lq* Find(stdext.mh* self, std.lm.lq* result, CString* _Keyval)
    {
        iph(self, result, _Keyval);
        return result;
    }

    internal unsafe static void Destroy(my* self)
    {
        iql((stdext.mi*)self);
    }

    /// <summary>
    /// Pointer arrays use 4-byte slots, so the count is the byte span shifted right by 2. Example:
    /// first 2000 and end 2012 give 3.
    /// </summary>
    internal unsafe static uint GetCount(std.wd* self)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        int result;
        if (first == 0U)
        {
            result = 0;
        }
        else
        {
            result = *(int*)((byte*)self + 8) - (int)first >> 2;
        }
        return (uint)result;
    }

    /// <summary>
    /// Returns the address of the slot rather than the pointer it holds, so callers can read or
    /// replace the entry. An index at or past the count is reported first.
    /// </summary>
    internal unsafe static CRootFilter** GetAt(std.wd* self, uint _Pos)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        if (first == 0U || _Pos >= (uint)(*(int*)((byte*)self + 8) - (int)first >> 2))
        {
            _invalid_parameter_noinfo();
        }
        return (CRootFilter**)((int)(_Pos * 4U) + *(int*)((byte*)self + 4));
    }

    internal unsafe static uint GetCount(std.we* self)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        int result;
        if (first == 0U)
        {
            result = 0;
        }
        else
        {
            result = *(int*)((byte*)self + 8) - (int)first >> 2;
        }
        return (uint)result;
    }

    internal unsafe static CFileFilter** GetAt(std.we* self, uint _Pos)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        if (first == 0U || _Pos >= (uint)(*(int*)((byte*)self + 8) - (int)first >> 2))
        {
            _invalid_parameter_noinfo();
        }
        return (CFileFilter**)((int)(_Pos * 4U) + *(int*)((byte*)self + 4));
    }

    internal unsafe static uint GetCount(std.wf* self)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        int result;
        if (first == 0U)
        {
            result = 0;
        }
        else
        {
            result = *(int*)((byte*)self + 8) - (int)first >> 2;
        }
        return (uint)result;
    }

    internal unsafe static CRootAndFileFilter** GetAt(std.wf* self, uint _Pos)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        if (first == 0U || _Pos >= (uint)(*(int*)((byte*)self + 8) - (int)first >> 2))
        {
            _invalid_parameter_noinfo();
        }
        return (CRootAndFileFilter**)((int)(_Pos * 4U) + *(int*)((byte*)self + 4));
    }

    internal unsafe static uint GetCount(std.wg* self)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        int result;
        if (first == 0U)
        {
            result = 0;
        }
        else
        {
            result = *(int*)((byte*)self + 8) - (int)first >> 2;
        }
        return (uint)result;
    }

    internal unsafe static CString** GetAt(std.wg* self, uint _Pos)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        if (first == 0U || _Pos >= (uint)(*(int*)((byte*)self + 8) - (int)first >> 2))
        {
            _invalid_parameter_noinfo();
        }
        return (CString**)((int)(_Pos * 4U) + *(int*)((byte*)self + 4));
    }

    internal unsafe static uint GetCount(std.yf* self)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        int result;
        if (first == 0U)
        {
            result = 0;
        }
        else
        {
            result = *(int*)((byte*)self + 8) - (int)first >> 2;
        }
        return (uint)result;
    }

    internal unsafe static CGame** GetAt(std.yf* self, uint _Pos)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        if (first == 0U || _Pos >= (uint)(*(int*)((byte*)self + 8) - (int)first >> 2))
        {
            _invalid_parameter_noinfo();
        }
        return (CGame**)((int)(_Pos * 4U) + *(int*)((byte*)self + 4));
    }

    internal unsafe static uint GetCount(std.yg* self)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        int result;
        if (first == 0U)
        {
            result = 0;
        }
        else
        {
            result = *(int*)((byte*)self + 8) - (int)first >> 2;
        }
        return (uint)result;
    }

    internal unsafe static CModification** GetAt(std.yg* self, uint _Pos)
    {
        uint first = (uint)(*(int*)((byte*)self + 4));
        if (first == 0U || _Pos >= (uint)(*(int*)((byte*)self + 8) - (int)first >> 2))
        {
            _invalid_parameter_noinfo();
        }
        return (CModification**)((int)(_Pos * 4U) + *(int*)((byte*)self + 4));
    }

    /// <summary>
    /// Sets the iterator's container to self and its position to the first element. It reports when
    /// first lies past the end pointer.
    /// </summary>
    internal unsafe static std.ur* Begin(std.yi* self, std.ur* result)
    {
        CString* first = (CString*)(*(int*)((byte*)self + 4));
        *(int*)result = 0;
        if ((uint)first > (uint)(*(int*)((byte*)self + 8)))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)result = (int)self;
        *(int*)((byte*)result + 4) = (int)first;
        return result;
    }
}

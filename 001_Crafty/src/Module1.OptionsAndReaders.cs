/*
 * Gives managed code access to native engine, file-system, options, font, terrain, model and
 * reader/writer objects by reading and writing fields at fixed byte offsets from an object
 * pointer. A few settings are kept instead in static fields of Module1. The first group of helpers
 * copies, moves and fills arrays of CReferenceItem pointers with memmove_s or simple loops, and
 * returns the far end of the written range so callers can chain operations. Setters for string
 * fields hand both strings to hhz rather than writing bytes, while scalar setters store directly
 * into the object. CFileReader and CFileWriter keep a handle in a 32-bit field where zero means
 * closed, and every query on them checks that field before calling a Win32 file function.
 */
using Crafty.Collections;
using Crafty.Configuration;
using Crafty.Configuration.GameInfo;
using Crafty.Diagnostics;
using Crafty.Engine;
using Crafty.Engine.Cameras;
using Crafty.Engine.Fonts;
using Crafty.Events;
using Crafty.FileSystem;
using Crafty.FileSystem.DirectoryItems;
using Crafty.FileSystem.ReferenceItems;
using Crafty.IO;
using Crafty.IO.Importers;
using Crafty.IO.Readers;
using Crafty.IO.Writers;
using Crafty.Objects;
using Crafty.Types;
using std;

internal partial class Module1
{
    /// <summary>
    /// Copies [_First, _Last) so that the block ends at _Dest, and returns the start of the copied
    /// block. The tag parameters only select this overload and are never read. Example: three
    /// pointers make 12 bytes, so the block starts three slots before _Dest.
    /// </summary>
    internal unsafe static CReferenceItem** CopyBackward(CReferenceItem** _First, CReferenceItem** _Last, CReferenceItem** _Dest, random_access_iterator_tag _First_dest_cat, _Undefined_move_tag moveCategory, _Range_checked_iterator_tag rangeChecked)
    {
        // The byte count is the element count times 4. A _Last before _First gives a negative
        // count, and the copy below is then skipped.
        int num = (int)(_Last - _First) * 4;
        CReferenceItem** ptr = (CReferenceItem**)((byte*)_Dest - num);
        if (num > 0)
        {
            // memmove_s tolerates overlapping source and destination, which a backward copy within
            // one array needs.
            memmove_s((void*)ptr, (uint)num, (void*)_First, (uint)num);
        }
        return ptr;
    }

    /// <summary>
    /// Unwraps the iterator by reading the pointer it points at; baseTag is ignored.
    /// </summary>
    internal unsafe static CReferenceItem** GetCheckedBase(CReferenceItem*** _It, _Unchanged_checked_iterator_base_type_tag baseTag)
    {
        return *_It;
    }

    /// <summary>
    /// Writes the pointer held in *_Val into each of _Count consecutive slots starting at _First.
    /// Example: _Count 3 writes slots 0, 1 and 2 and leaves slot 3 untouched.
    /// </summary>
    internal unsafe static void Fill(CReferenceItem** _First, uint _Count, CReferenceItem** _Val)
    {
        CReferenceItem** ptr = _First;
        uint num = _Count;
        // The guard stops the do-while from running once with a zero count, which would write one
        // slot and wrap num to 4294967295.
        if (0U < _Count)
        {
            do
            {
                *ptr = *_Val;
                num -= 1U;
                ptr++;
            }
            while (num > 0U);
        }
    }

    /// <summary>
    /// Moves [_First, _Last) to start at _Dest and returns one past the last written slot, the
    /// opposite end from CopyBackward. _Al and the tags are not used. Example: two pointers make 8
    /// bytes, and the result is _Dest + 2.
    /// </summary>
    internal unsafe static CReferenceItem** UninitializedMove(CReferenceItem** _First, CReferenceItem** _Last, CReferenceItem** _Dest, zr* _Al, _Undefined_move_tag moveCategory, _Range_checked_iterator_tag rangeChecked)
    {
        uint num = (uint)(_Last - _First) * 4U;
        CReferenceItem** ptr = (CReferenceItem**)((byte*)_Dest + num);
        if (num > 0U)
        {
            memmove_s((void*)_Dest, num, (void*)_First, num);
        }
        return ptr;
    }

    /// <summary>
    /// Performs the same computation as CopyBackward, reached through the scalar-pointer tag
    /// overload.
    /// </summary>
    internal unsafe static CReferenceItem** CopyBackwardScalar(CReferenceItem** _First, CReferenceItem** _Last, CReferenceItem** _Dest, random_access_iterator_tag iteratorCategory, _Scalar_ptr_iterator_tag scalarCategory, _Range_checked_iterator_tag rangeChecked)
    {
        int num = (int)(_Last - _First) * 4;
        CReferenceItem** ptr = (CReferenceItem**)((byte*)_Dest - num);
        if (num > 0)
        {
            memmove_s((void*)ptr, (uint)num, (void*)_First, (uint)num);
        }
        return ptr;
    }

    /// <summary>
    /// Returns the caller-supplied tag unchanged and never inspects iterator, so the category is
    /// fixed by whatever tag the caller passes.
    /// </summary>
    internal unsafe static random_access_iterator_tag* IteratorCategory(random_access_iterator_tag* tag, CReferenceItem*** iterator)
    {
        return tag;
    }

    /// <summary>
    /// Uses the same loop as Fill; the two tag parameters only select the overload.
    /// </summary>
    internal unsafe static void FillN(CReferenceItem** _First, uint _Count, CReferenceItem** _Val, random_access_iterator_tag iteratorCategory, _Range_checked_iterator_tag rangeChecked)
    {
        CReferenceItem** ptr = _First;
        uint num = _Count;
        if (0U < _Count)
        {
            do
            {
                *ptr = *_Val;
                num -= 1U;
                ptr++;
            }
            while (num > 0U);
        }
    }

    /// <summary>
    /// Does the same byte copy as UninitializedMove, without tag parameters; _Al is ignored.
    /// </summary>
    internal unsafe static CReferenceItem** UninitializedCopy(CReferenceItem** _First, CReferenceItem** _Last, CReferenceItem** _Dest, zr* _Al)
    {
        uint num = (uint)(_Last - _First) * 4U;
        CReferenceItem** ptr = (CReferenceItem**)((byte*)_Dest + num);
        if (num > 0U)
        {
            memmove_s((void*)_Dest, num, (void*)_First, num);
        }
        return ptr;
    }

    /// <summary>
    /// Fills like Fill but advances the parameters themselves instead of local copies. The effect
    /// is the same because they are passed by value.
    /// </summary>
    internal unsafe static void FillN(CReferenceItem** _First, uint _Count, CReferenceItem** _Val, _Range_checked_iterator_tag rangeChecked)
    {
        if (0U < _Count)
        {
            do
            {
                *_First = *_Val;
                _Count -= 1U;
                _First++;
            }
            while (_Count > 0U);
        }
    }

    /// <summary>
    /// Identical to UninitializedCopy, selected by the scalar-pointer and range-checked tags.
    /// </summary>
    internal unsafe static CReferenceItem** UninitializedCopyScalar(CReferenceItem** _First, CReferenceItem** _Last, CReferenceItem** _Dest, zr* allocator, _Scalar_ptr_iterator_tag scalarCategory, _Range_checked_iterator_tag rangeChecked)
    {
        uint num = (uint)(_Last - _First) * 4U;
        CReferenceItem** ptr = (CReferenceItem**)((byte*)_Dest + num);
        if (num > 0U)
        {
            memmove_s((void*)_Dest, num, (void*)_First, num);
        }
        return ptr;
    }

    /// <summary>
    /// Reads the character pointer stored 8 bytes into the CString and builds a managed string from
    /// it, stopping at the first zero byte.
    /// </summary>
    internal unsafe static string ToManagedString(CString* _Mystr)
    {
        return new string(*(sbyte**)((byte*)_Mystr + 8));
    }

    /// <summary>
    /// Returns 1 when the int at offset 16 is greater than zero, and 0 otherwise, including for
    /// negative values. That int is the start of the CString that GetMessage returns.
    /// </summary>
    internal unsafe static byte HasMessage(CException* _This)
    {
        return (byte)(*(int*)((byte*)_This + 16) > 0 ? 1 : 0);
    }

    internal unsafe static CString* GetMessage(CException* _This)
    {
        return (CString*)((byte*)_This + 16);
    }

    /// <summary>
    /// Passes the CApplication pointer itself as the target CString, so the startup path occupies
    /// the start of the object; hhz performs the assignment.
    /// </summary>
    internal unsafe static void SetStartupPath(CApplication* _This, CString* StartupPath)
    {
        hhz((CString*)_This, StartupPath);
    }

    /// <summary>
    /// The message text sits at offset 0 and its color at offset 12. Both getters return pointers
    /// into the message itself, not copies.
    /// </summary>
    internal unsafe static CString* GetMessageText(CMessage* _This)
    {
        return (CString*)_This;
    }

    internal unsafe static CColor3* GetMessageColor(CMessage* _This)
    {
        return (CColor3*)((byte*)_This + 12);
    }

    /// <summary>
    /// Returns a pointer to the name embedded in the CModification, so the pointer refers to that
    /// object's own storage.
    /// </summary>
    internal unsafe static CString* GetModificationName(CModification* _This)
    {
        return (CString*)((byte*)_This + 24);
    }

    /// <summary>
    /// Unlike the getters that return an embedded CString, these two read a pointer stored at
    /// offset 4 and return that stored value.
    /// </summary>
    internal unsafe static CDirectoryItem* GetDirectoryItem(CFileSystemEventArgs* _This)
    {
        return *(CDirectoryItem**)((byte*)_This + 4);
    }

    internal unsafe static CString* GetProfile(CFileSystemProfileEventArgs* _This)
    {
        return *(CString**)((byte*)_This + 4);
    }

    /// <summary>
    /// The three file-system flags are adjacent bytes at offsets 32, 33 and 34. Each setter stores
    /// the byte exactly as given, so any nonzero value is kept as it is.
    /// </summary>
    internal unsafe static void SetFileMapping(CFileSystem* _This, byte bFileMapping)
    {
        *((byte*)_This + 32) = bFileMapping;
    }

    internal unsafe static void SetQuickFileMapping(CFileSystem* _This, byte bQuickFileMapping)
    {
        *((byte*)_This + 33) = bQuickFileMapping;
    }

    internal unsafe static void SetVolatileAccess(CFileSystem* _This, byte bVolatileAccess)
    {
        *((byte*)_This + 34) = bVolatileAccess;
    }

    /// <summary>
    /// The directory and user-name strings are CStrings embedded at offsets 36 and 48. Getters
    /// return pointers into the CFileSystem, and setters copy through hhz.
    /// </summary>
    internal unsafe static CString* GetSteamDirectory(CFileSystem* _This)
    {
        return (CString*)((byte*)_This + 36);
    }

    internal unsafe static void SetSteamDirectory(CFileSystem* _This, CString* SteamDirectory)
    {
        hhz((CString*)((byte*)_This + 36), SteamDirectory);
    }

    internal unsafe static CString* GetSteamUserName(CFileSystem* _This)
    {
        return (CString*)((byte*)_This + 48);
    }

    internal unsafe static void SetSteamUserName(CFileSystem* _This, CString* SteamUserName)
    {
        hhz((CString*)((byte*)_This + 48), SteamUserName);
    }

    /// <summary>
    /// The quality is stored as an int and cast to and from ETextureQuality with no range check, so
    /// an undefined enum value round-trips unchanged.
    /// </summary>
    internal unsafe static ETextureQuality GetTextureQuality(CTextures* _This)
    {
        return (ETextureQuality)(*(int*)((byte*)_This + 4));
    }

    internal unsafe static void SetTextureQuality(CTextures* _This, ETextureQuality eQuality)
    {
        *(int*)((byte*)_This + 4) = (int)eQuality;
    }

    /// <summary>
    /// The field of view is the first float of COptions, and the far plane is stored at offset 8.
    /// </summary>
    internal unsafe static void SetFrustumFieldOfView(COptions* _This, float fFrustumFieldOfView)
    {
        *(float*)_This = fFrustumFieldOfView;
    }

    internal unsafe static void SetFrustumFarPlane(COptions* _This, float fFrustumFarPlane)
    {
        *(float*)((byte*)_This + 8) = fFrustumFarPlane;
    }

    /// <summary>
    /// Render mode and model render mode are ints at offsets 12 and 16. Both are typed ERenderMode
    /// and stored without validation.
    /// </summary>
    internal unsafe static void SetRenderMode(COptions* _This, ERenderMode eRenderMode)
    {
        *(int*)((byte*)_This + 12) = (int)eRenderMode;
    }

    internal unsafe static ERenderMode GetRenderMode(COptions* _This)
    {
        return (ERenderMode)(*(int*)((byte*)_This + 12));
    }

    internal unsafe static void SetModelRenderMode(COptions* _This, ERenderMode eModelRenderMode)
    {
        *(int*)((byte*)_This + 16) = (int)eModelRenderMode;
    }

    internal unsafe static ERenderMode GetModelRenderMode(COptions* _This)
    {
        return (ERenderMode)(*(int*)((byte*)_This + 16));
    }

    internal unsafe static void SetOverlay(COptions* _This, byte bOverlay)
    {
        *((byte*)_This + 20) = bOverlay;
    }

    internal unsafe static byte GetOverlay(COptions* _This)
    {
        return *((byte*)_This + 20);
    }

    internal unsafe static void SetModelOverlay(COptions* _This, byte bModelOverlay)
    {
        *((byte*)_This + 21) = bModelOverlay;
    }

    internal unsafe static byte GetModelOverlay(COptions* _This)
    {
        return *((byte*)_This + 21);
    }

    /// <summary>
    /// The four cull flags are laid out as backface 30, frustum 31, occlusion 32 and freeze 33.
    /// This is not the order in which the accessors appear, so check the offset before touching a
    /// neighbouring field.
    /// </summary>
    internal unsafe static void SetCullOcclusion(COptions* _This, byte bCullOcclusion)
    {
        *((byte*)_This + 32) = bCullOcclusion;
    }

    internal unsafe static byte GetCullOcclusion(COptions* _This)
    {
        return *((byte*)_This + 32);
    }

    internal unsafe static void SetCullFrustum(COptions* _This, byte bCullFrustum)
    {
        *((byte*)_This + 31) = bCullFrustum;
    }

    internal unsafe static byte GetCullFrustum(COptions* _This)
    {
        return *((byte*)_This + 31);
    }

    internal unsafe static void SetCullBackface(COptions* _This, byte bCullBackface)
    {
        *((byte*)_This + 30) = bCullBackface;
    }

    internal unsafe static byte GetCullBackface(COptions* _This)
    {
        return *((byte*)_This + 30);
    }

    internal unsafe static void SetCullFreeze(COptions* _This, byte bCullFreeze)
    {
        *((byte*)_This + 33) = bCullFreeze;
    }

    internal unsafe static byte GetCullFreeze(COptions* _This)
    {
        return *((byte*)_This + 33);
    }

    /// <summary>
    /// Fading is a byte at offset 35, and its distances are floats at 36 and 40. Nothing here
    /// checks that the minimum is below the maximum.
    /// </summary>
    internal unsafe static void SetModelFading(COptions* _This, byte bModelFading)
    {
        *((byte*)_This + 35) = bModelFading;
    }

    internal unsafe static byte GetModelFading(COptions* _This)
    {
        return *((byte*)_This + 35);
    }

    internal unsafe static void SetModelMinFadeDistance(COptions* _This, float fModelMinFadeDistance)
    {
        *(float*)((byte*)_This + 36) = fModelMinFadeDistance;
    }

    internal unsafe static float GetModelMinFadeDistance(COptions* _This)
    {
        return *(float*)((byte*)_This + 36);
    }

    internal unsafe static void SetModelMaxFadeDistance(COptions* _This, float fModelMaxFadeDistance)
    {
        *(float*)((byte*)_This + 40) = fModelMaxFadeDistance;
    }

    internal unsafe static float GetModelMaxFadeDistance(COptions* _This)
    {
        return *(float*)((byte*)_This + 40);
    }

    /// <summary>
    /// Model quality is an int at offset 44, followed by the LOD multiplier float at 48.
    /// </summary>
    internal unsafe static void SetModelQuality(COptions* _This, EModelQuality eModelQuality)
    {
        *(int*)((byte*)_This + 44) = (int)eModelQuality;
    }

    internal unsafe static EModelQuality GetModelQuality(COptions* _This)
    {
        return (EModelQuality)(*(int*)((byte*)_This + 44));
    }

    internal unsafe static void SetModelLODMultiplier(COptions* _This, float fModelLODMultiplier)
    {
        *(float*)((byte*)_This + 48) = fModelLODMultiplier;
    }

    internal unsafe static float GetModelLODMultiplier(COptions* _This)
    {
        return *(float*)((byte*)_This + 48);
    }

    /// <summary>
    /// The render flags occupy consecutive bytes 52 through 58, and the debug render flags follow
    /// at 59 through 61. Only some of them have getters here.
    /// </summary>
    internal unsafe static void SetRenderInfo(COptions* _This, byte bRenderInfo)
    {
        *((byte*)_This + 52) = bRenderInfo;
    }

    internal unsafe static void SetRenderOrigin(COptions* _This, byte bRenderOrigin)
    {
        *((byte*)_This + 53) = bRenderOrigin;
    }

    internal unsafe static void SetRenderSky(COptions* _This, byte bRenderSky)
    {
        *((byte*)_This + 54) = bRenderSky;
    }

    internal unsafe static byte GetRenderSky(COptions* _This)
    {
        return *((byte*)_This + 54);
    }

    internal unsafe static void SetRenderFog(COptions* _This, byte bRenderFog)
    {
        *((byte*)_This + 55) = bRenderFog;
    }

    internal unsafe static byte GetRenderFog(COptions* _This)
    {
        return *((byte*)_This + 55);
    }

    internal unsafe static void SetRenderModels(COptions* _This, byte bRenderModels)
    {
        *((byte*)_This + 56) = bRenderModels;
    }

    internal unsafe static byte GetRenderModels(COptions* _This)
    {
        return *((byte*)_This + 56);
    }

    internal unsafe static void SetRenderLighting(COptions* _This, byte bRenderLighting)
    {
        *((byte*)_This + 57) = bRenderLighting;
    }

    internal unsafe static void SetRenderDynamicLighting(COptions* _This, byte bRenderDynamicLighting)
    {
        *((byte*)_This + 58) = bRenderDynamicLighting;
    }

    internal unsafe static void SetDebugRenderSpecialMaterials(COptions* _This, byte bDebugRenderSpecialMaterials)
    {
        *((byte*)_This + 59) = bDebugRenderSpecialMaterials;
    }

    internal unsafe static byte GetDebugRenderSpecialMaterials(COptions* _This)
    {
        return *((byte*)_This + 59);
    }

    internal unsafe static void SetDebugRenderLighting(COptions* _This, byte bDebugRenderLighting)
    {
        *((byte*)_This + 60) = bDebugRenderLighting;
    }

    internal unsafe static byte GetDebugRenderLighting(COptions* _This)
    {
        return *((byte*)_This + 60);
    }

    internal unsafe static void SetDebugRenderCollision(COptions* _This, byte bDebugRenderCollision)
    {
        *((byte*)_This + 61) = bDebugRenderCollision;
    }

    internal unsafe static byte GetDebugRenderCollision(COptions* _This)
    {
        return *((byte*)_This + 61);
    }

    /// <summary>
    /// Camera speed and boost are floats at offsets 64 and 68, and these helpers can only write
    /// them.
    /// </summary>
    internal unsafe static void SetCameraSpeed(COptions* _This, float fCameraSpeed)
    {
        *(float*)((byte*)_This + 64) = fCameraSpeed;
    }

    internal unsafe static void SetCameraBoost(COptions* _This, float fCameraBoost)
    {
        *(float*)((byte*)_This + 68) = fCameraBoost;
    }

    /// <summary>
    /// Writes the byte at offset 4 of a CCamera; cameras are obtained through the engine GetCamera
    /// helpers below.
    /// </summary>
    internal unsafe static void SetCameraEnabled(CCamera* _This, byte bEnabled)
    {
        *((byte*)_This + 4) = bEnabled;
    }

    /// <summary>
    /// Copies the first four bytes of ClearColor as a single int into offset 24, so exactly four
    /// bytes move whatever else CColor4 holds.
    /// </summary>
    internal unsafe static void SetClearColor(CEngine* _This, CColor4* ClearColor)
    {
        *(int*)((byte*)_This + 24) = *(int*)ClearColor;
    }

    /// <summary>
    /// Color bits and depth bits are single bytes at offsets 28 and 29, so values above 255 cannot
    /// be stored.
    /// </summary>
    internal unsafe static byte GetDepthBits(CEngine* _This)
    {
        return *((byte*)_This + 29);
    }

    internal unsafe static void SetDepthBits(CEngine* _This, byte bDepthBits)
    {
        *((byte*)_This + 29) = bDepthBits;
    }

    internal unsafe static byte GetColorBits(CEngine* _This)
    {
        return *((byte*)_This + 28);
    }

    internal unsafe static void SetColorBits(CEngine* _This, byte bColorBits)
    {
        *((byte*)_This + 28) = bColorBits;
    }

    /// <summary>
    /// Sprite specification, sprite texture and WGL font are CStrings embedded at offsets 4, 16 and
    /// 28, twelve bytes apart. The WGL width and height follow as ints at 40 and 44.
    /// </summary>
    internal unsafe static CString* GetSpriteSpecification(CFontFactory* _This)
    {
        return (CString*)((byte*)_This + 4);
    }

    internal unsafe static void SetSpriteSpecification(CFontFactory* _This, CString* SpriteSpecification)
    {
        hhz((CString*)((byte*)_This + 4), SpriteSpecification);
    }

    internal unsafe static CString* GetSpriteTexture(CFontFactory* _This)
    {
        return (CString*)((byte*)_This + 16);
    }

    internal unsafe static void SetSpriteTexture(CFontFactory* _This, CString* SpriteTexture)
    {
        hhz((CString*)((byte*)_This + 16), SpriteTexture);
    }

    internal unsafe static CString* GetWGLFont(CFontFactory* _This)
    {
        return (CString*)((byte*)_This + 28);
    }

    internal unsafe static void SetWGLFont(CFontFactory* _This, CString* WGLFont)
    {
        hhz((CString*)((byte*)_This + 28), WGLFont);
    }

    /// <summary>
    /// Reads the signed int and reinterprets its bits, so a stored -1 comes back as 4294967295.
    /// </summary>
    internal unsafe static uint GetWGLWidth(CFontFactory* _This)
    {
        return (uint)(*(int*)((byte*)_This + 40));
    }

    internal unsafe static void SetWGLWidth(CFontFactory* _This, uint uiWGLWidth)
    {
        *(int*)((byte*)_This + 40) = (int)uiWGLWidth;
    }

    internal unsafe static uint GetWGLHeight(CFontFactory* _This)
    {
        return (uint)(*(int*)((byte*)_This + 44));
    }

    internal unsafe static void SetWGLHeight(CFontFactory* _This, uint uiWGLHeight)
    {
        *(int*)((byte*)_This + 44) = (int)uiWGLHeight;
    }

    /// <summary>
    /// These save, export and gamma settings live in static fields of Module1 rather than in an
    /// object, so one set call changes the value for every caller in the process.
    /// </summary>
    internal static EMaterialType GetSaveMaterialType()
    {
        return fjb;
    }

    internal static void SetSaveMaterialType(EMaterialType eSaveMaterialType)
    {
        fjb = eSaveMaterialType;
    }

    internal static byte GetSaveSpecialMaterials()
    {
        return fiz;
    }

    internal static void SetSaveSpecialMaterials(byte bSaveSpecialMaterials)
    {
        fiz = bSaveSpecialMaterials;
    }

    internal static byte GetExportMaterials()
    {
        return fiy;
    }

    internal static void SetExportMaterials(byte bExportMaterials)
    {
        fiy = bExportMaterials;
    }

    internal static byte GetExportModels()
    {
        return fiv;
    }

    internal static void SetExportModels(byte bExportModels)
    {
        fiv = bExportModels;
    }

    internal static float GetModelGamma()
    {
        return fah;
    }

    internal static void SetModelGamma(float fGamma)
    {
        fah = fGamma;
    }

    /// <summary>
    /// Skin and body part are ints at offsets 172 and 176 of the model instance. The uint casts
    /// keep the bit pattern unchanged in both directions.
    /// </summary>
    internal unsafe static uint GetSkin(CModelInstance* _This)
    {
        return (uint)(*(int*)((byte*)_This + 172));
    }

    internal unsafe static void SetSkin(CModelInstance* _This, uint uiSkin)
    {
        *(int*)((byte*)_This + 172) = (int)uiSkin;
    }

    internal unsafe static uint GetBodyPart(CModelInstance* _This)
    {
        return (uint)(*(int*)((byte*)_This + 176));
    }

    internal unsafe static void SetBodyPart(CModelInstance* _This, uint uiBodyPart)
    {
        *(int*)((byte*)_This + 176) = (int)uiBodyPart;
    }

    /// <summary>
    /// Engine gamma and overbright are also process-wide static fields, separate from the model
    /// gamma above.
    /// </summary>
    internal static float GetEngineGamma()
    {
        return fyl;
    }

    internal static void SetEngineGamma(float fGamma)
    {
        fyl = fGamma;
    }

    internal static float GetOverbright()
    {
        return fyk;
    }

    internal static void SetOverbright(float fOverbright)
    {
        fyk = fOverbright;
    }

    /// <summary>
    /// CMBEngine and COVEngine are read at the same offsets for the font driver (160), the font
    /// factory pointer (172) and the camera pointer (136). These overloads differ only in their
    /// pointer type.
    /// </summary>
    internal unsafe static CString* GetFontDriver(CMBEngine* _This)
    {
        return (CString*)((byte*)_This + 160);
    }

    internal unsafe static void SetFontDriver(CMBEngine* _This, CString* FontDriver)
    {
        hhz((CString*)((byte*)_This + 160), FontDriver);
    }

    /// <summary>
    /// Returns the stored pointer, not the address of the field, so changes made through it reach
    /// the factory the engine refers to.
    /// </summary>
    internal unsafe static CFontFactory* GetFontFactory(CMBEngine* _This)
    {
        return *(CFontFactory**)((byte*)_This + 172);
    }

    internal unsafe static CCamera* GetCamera(CMBEngine* _This)
    {
        return *(CCamera**)((byte*)_This + 136);
    }

    internal unsafe static CModel* GetModel(CMBEngine* _This)
    {
        return *(CModel**)((byte*)_This + 184);
    }

    internal unsafe static CString* GetFontDriver(COVEngine* _This)
    {
        return (CString*)((byte*)_This + 160);
    }

    internal unsafe static void SetFontDriver(COVEngine* _This, CString* FontDriver)
    {
        hhz((CString*)((byte*)_This + 160), FontDriver);
    }

    internal unsafe static CFontFactory* GetFontFactory(COVEngine* _This)
    {
        return *(CFontFactory**)((byte*)_This + 172);
    }

    /// <summary>
    /// Only COVEngine has a material manager accessor, read from the pointer at offset 156.
    /// CMBEngine instead exposes a model pointer at offset 184.
    /// </summary>
    internal unsafe static CMaterialManager* GetMaterialManager(COVEngine* _This)
    {
        return *(CMaterialManager**)((byte*)_This + 156);
    }

    internal unsafe static CCamera* GetCamera(COVEngine* _This)
    {
        return *(CCamera**)((byte*)_This + 136);
    }

    /// <summary>
    /// Runs jqu on the object, then frees its memory only when bit 0 of flags is set. The same
    /// pointer is returned either way, so after a call with bit 0 set it no longer refers to live
    /// memory.
    /// </summary>
    internal unsafe static void* DestroyFileSystem(CFileSystem* _This, uint flags)
    {
        jqu(_This);
        if ((flags & 1U) != 0U)
        {
            delete((void*)_This);
        }
        return (void*)_This;
    }

    /// <summary>
    /// Terrain render mode and the three lightmap enums are ints at offsets 4, 12, 16 and 20, with
    /// the lightmap on/off byte at offset 8 between them.
    /// </summary>
    internal unsafe static void SetTerrainRenderMode(CTerrain* _This, ETerrainRenderMode eRenderMode)
    {
        *(int*)((byte*)_This + 4) = (int)eRenderMode;
    }

    internal unsafe static byte GetLightmap(CTerrain* _This)
    {
        return *((byte*)_This + 8);
    }

    internal unsafe static void SetLightmap(CTerrain* _This, byte bLightmap)
    {
        *((byte*)_This + 8) = bLightmap;
    }

    internal unsafe static void SetLightmapSource(CTerrain* _This, ETerrainLightmapSource eLightmapSource)
    {
        *(int*)((byte*)_This + 12) = (int)eLightmapSource;
    }

    internal unsafe static void SetLightmapShading(CTerrain* _This, ETerrainLightmapShading eLightmapShading)
    {
        *(int*)((byte*)_This + 16) = (int)eLightmapShading;
    }

    internal unsafe static void SetLightmapGradient(CTerrain* _This, ETerrainLightmapGradient eLightmapGradient)
    {
        *(int*)((byte*)_This + 20) = (int)eLightmapGradient;
    }

    /// <summary>
    /// Width and height come from offsets 52 and 60, which are not adjacent fields.
    /// </summary>
    internal unsafe static uint GetTerrainWidth(CTerrain* _This)
    {
        return (uint)(*(int*)((byte*)_This + 52));
    }

    internal unsafe static uint GetTerrainHeight(CTerrain* _This)
    {
        return (uint)(*(int*)((byte*)_This + 60));
    }

    /// <summary>
    /// Vertices, normals and colors are read from consecutive pointer fields at offsets 88, 92 and
    /// 96. These getters return the stored array pointers, so writes through them change the
    /// terrain's own data.
    /// </summary>
    internal unsafe static CColor4* GetTerrainColors(CTerrain* _This)
    {
        return *(CColor4**)((byte*)_This + 96);
    }

    internal unsafe static CVector3* GetTerrainNormals(CTerrain* _This)
    {
        return *(CVector3**)((byte*)_This + 92);
    }

    /// <summary>
    /// CTGEngine keeps its camera pointer at offset 132, four bytes earlier than the other two
    /// engine types, and its terrain pointer at offset 156.
    /// </summary>
    internal unsafe static CCamera* GetCamera(CTGEngine* _This)
    {
        return *(CCamera**)((byte*)_This + 132);
    }

    internal unsafe static CTerrain* GetTerrain(CTGEngine* _This)
    {
        return *(CTerrain**)((byte*)_This + 156);
    }

    /// <summary>
    /// Has the same shape as DestroyFileSystem: oqi runs on the object cast to mx, and the memory
    /// is freed only when bit 0 of flags is set.
    /// </summary>
    internal unsafe static void* DestroyConfiguration(CConfiguration* _This, uint flags)
    {
        oqi((mx*)_This);
        if ((flags & 1U) != 0U)
        {
            delete((void*)_This);
        }
        return (void*)_This;
    }

    /// <summary>
    /// Forwards to CreateDirectoryA, the ANSI variant, so the path is a narrow string. The Win32
    /// result is nonzero on success and zero on failure.
    /// </summary>
    internal unsafe static int CreateDirectory(sbyte* lpPathName, _SECURITY_ATTRIBUTES* lpSecurityAttributes)
    {
        return CreateDirectoryA(lpPathName, lpSecurityAttributes);
    }

    /// <summary>
    /// Forwards the search to qui with its arguments unchanged.
    /// </summary>
    internal unsafe static sbyte* strchr(sbyte* _Str, int _Ch)
    {
        return qui(_Str, _Ch);
    }

    /// <summary>
    /// Does nothing: the reader is neither closed nor freed here, so ownership stays with the
    /// caller.
    /// </summary>
    internal unsafe static void DestroyReader(IReader* reader)
    {
    }

    /// <summary>
    /// The reader-type overloads ignore their argument and return a constant chosen only by the
    /// static pointer type.
    /// </summary>
    internal unsafe static EReader GetReaderType(CBufferedReader* reader)
    {
        return EReader.Buffered;
    }

    /// <summary>
    /// Returns the same pointer, so a concrete reader can be passed where an IReader pointer is
    /// expected.
    /// </summary>
    internal unsafe static IReader* AsReader(IReader* reader)
    {
        return reader;
    }

    internal unsafe static EReader GetReaderType(CFileReader* reader)
    {
        return EReader.File;
    }

    internal unsafe static CString* GetFileName(CFileReader* _This)
    {
        return (CString*)((byte*)_This + 8);
    }

    /// <summary>
    /// The handle is the int at offset 4; zero means closed and any other value means open.
    /// </summary>
    internal unsafe static byte IsOpen(CFileReader* _This)
    {
        byte result;
        if (*(int*)((byte*)_This + 4) == 0)
        {
            result = 0;
        }
        else
        {
            result = 1;
        }
        return result;
    }

    /// <summary>
    /// Zeroing the handle after CloseHandle makes a second Close do nothing and makes IsOpen report
    /// 0.
    /// </summary>
    internal unsafe static void Close(CFileReader* _This)
    {
        uint num = (uint)(*(int*)((byte*)_This + 4));
        if (num != 0U)
        {
            CloseHandle(num);
            *(int*)((byte*)_This + 4) = 0;
        }
    }

    /// <summary>
    /// A closed reader reports size 0. GetFileSize receives a null high-word pointer, so only the
    /// low 32 bits of the size are returned.
    /// </summary>
    internal unsafe static uint GetSize(CFileReader* _This)
    {
        uint num = (uint)(*(int*)((byte*)_This + 4));
        uint result;
        if (num == 0U)
        {
            result = 0U;
        }
        else
        {
            result = GetFileSize(num, 0);
        }
        return result;
    }

    /// <summary>
    /// Moving the file pointer by 0 from the current position (move method 1) leaves it in place
    /// and returns where it already is.
    /// </summary>
    internal unsafe static uint GetPosition(CFileReader* _This)
    {
        uint num = (uint)(*(int*)((byte*)_This + 4));
        uint result;
        if (num == 0U)
        {
            result = 0U;
        }
        else
        {
            result = SetFilePointer(num, 0, 0, 1U);
        }
        return result;
    }

    /// <summary>
    /// A closed reader counts as being at end of file. An open one is at end when its size equals
    /// its current position: for a 100-byte file, position 100 gives 1 and position 99 gives 0.
    /// </summary>
    internal unsafe static byte IsEndOfFile(CFileReader* _This)
    {
        uint num = (uint)(*(int*)((byte*)_This + 4));
        byte result;
        if (num == 0U)
        {
            result = 1;
        }
        else
        {
            result = (byte)(GetFileSize((uint)(*(int*)((byte*)_This + 4)), 0) == SetFilePointer(num, 0, 0, 1U) ? 1 : 0);
        }
        return result;
    }

    /// <summary>
    /// The ESeekMode value is passed straight through as the SetFilePointer move method number.
    /// With no high-word pointer, the offset is a signed 32-bit distance. The result is the new
    /// position, or 0 when the reader is closed.
    /// </summary>
    internal unsafe static uint Seek(CFileReader* _This, int iOffset, ESeekMode eSeekMode)
    {
        uint num = (uint)(*(int*)((byte*)_This + 4));
        uint result;
        if (num == 0U)
        {
            result = 0U;
        }
        else
        {
            result = SetFilePointer(num, iOffset, 0, (uint)(int)eSeekMode);
        }
        return result;
    }

    internal unsafe static EReader GetReaderType(CMemoryReader* reader)
    {
        return EReader.Memory;
    }

    internal unsafe static CString* GetFileName(CMemoryReader* _This)
    {
        return (CString*)((byte*)_This + 12);
    }

    /// <summary>
    /// Openness here is a byte flag at offset 4, not a handle. Close only clears that flag and
    /// leaves the file name and size fields as they were.
    /// </summary>
    internal unsafe static byte IsOpen(CMemoryReader* _This)
    {
        return *((byte*)_This + 4);
    }

    internal unsafe static void Close(CMemoryReader* _This)
    {
        *((sbyte*)_This + 4) = 0;
    }

    /// <summary>
    /// Returns 0 while the reader is closed; otherwise returns the int at offset 24 reinterpreted
    /// as a uint.
    /// </summary>
    internal unsafe static uint GetSize(CMemoryReader* _This)
    {
        uint result;
        if (*((byte*)_This + 4) == 0)
        {
            result = 0U;
        }
        else
        {
            result = (uint)(*(int*)((byte*)_This + 24));
        }
        return result;
    }

    internal unsafe static EReader GetReaderType(CPackageReader* reader)
    {
        return EReader.Package;
    }

    internal unsafe static CString* GetFileName(CPackageReader* _This)
    {
        return (CString*)((byte*)_This + 12);
    }

    /// <summary>
    /// Package readers keep their open handle at offset 8. Close passes the int at offset 4 to qmh
    /// together with that handle.
    /// </summary>
    internal unsafe static byte IsOpen(CPackageReader* _This)
    {
        byte result;
        if (*(int*)((byte*)_This + 8) == 0)
        {
            result = 0;
        }
        else
        {
            result = 1;
        }
        return result;
    }

    /// <summary>
    /// Only a nonzero handle is passed to qmh, and the handle is cleared afterward so repeated
    /// calls do nothing.
    /// </summary>
    internal unsafe static void Close(CPackageReader* _This)
    {
        uint num = (uint)(*(int*)((byte*)_This + 8));
        if (num != 0U)
        {
            qmh(*(int*)((byte*)_This + 4), num);
            *(int*)((byte*)_This + 8) = 0;
        }
    }

    internal unsafe static CVector3* GetTerrainVertices(CTerrain* _This)
    {
        return *(CVector3**)((byte*)_This + 88);
    }

    /// <summary>
    /// The importer-type overloads return a constant fixed by the pointer type and ignore their
    /// argument.
    /// </summary>
    internal unsafe static EImporterType GetImporterType(CHFFImporter* importer)
    {
        return EImporterType.HFF;
    }

    internal unsafe static EImporterType GetImporterType(CTGMImporter* importer)
    {
        return EImporterType.TGM;
    }

    /// <summary>
    /// Does nothing, like DestroyReader; this call does not close the writer.
    /// </summary>
    internal unsafe static void DestroyWriter(IWriter* writer)
    {
    }

    internal unsafe static EWriter GetWriterType(CFileWriter* writer)
    {
        return EWriter.File;
    }

    /// <summary>
    /// The file name for file writers is embedded at offset 8, the same offset used for
    /// CFileReader.
    /// </summary>
    internal unsafe static CString* GetFileName(CFileWriter* _This)
    {
        return (CString*)((byte*)_This + 8);
    }

    internal unsafe static IWriter* AsWriter(IWriter* writer)
    {
        return writer;
    }

    /// <summary>
    /// Uses the same handle test as CFileReader: the int at offset 4 is nonzero while the writer is
    /// open.
    /// </summary>
    internal unsafe static byte IsOpen(CFileWriter* _This)
    {
        byte result;
        if (*(int*)((byte*)_This + 4) == 0)
        {
            result = 0;
        }
        else
        {
            result = 1;
        }
        return result;
    }

    /// <summary>
    /// Closes the handle once and zeroes it, so a second call finds zero and does nothing.
    /// </summary>
    internal unsafe static void Close(CFileWriter* _This)
    {
        uint num = (uint)(*(int*)((byte*)_This + 4));
        if (num != 0U)
        {
            CloseHandle(num);
            *(int*)((byte*)_This + 4) = 0;
        }
    }
}

/*
 * Provides small operations for the engine's writers, geometry, texture, options, BSP and
 * tokenizer types as static functions over raw pointers, each reading or writing fields at fixed
 * byte offsets from the object passed in. The file writer keeps an OS file handle at offset 0x4
 * and answers size, position, end-of-file and seek through GetFileSize and SetFilePointer. The
 * memory writer keeps an open flag, a position and a size, and clamps its own seeks. Initializers
 * set a struct's fields and return the same pointer, and functions taking a flag word free the
 * object only when bit 0 is set. The rest implements pointer vectors stored as begin, end and
 * capacity-end pointers, whose bounds checks call _invalid_parameter_noinfo on bad positions.
 */
using std;
using System;
using System.Runtime;

internal unsafe partial class Module1
{
    /// <summary>
    /// Returns the size of the file behind the handle stored at offset 0x4, or 0 when that field is
    /// zero, meaning no file is open. GetFileSize is called with a null high-word pointer, so only
    /// the low 32 bits of the size come back.
    /// </summary>
    internal static uint kyo(
        Crafty.IO.Writers.CFileWriter* e)
    {
        uint uiSize;

        // A zero handle field is treated as no file; the file-writer queries and the seek all make
        // this check before calling the OS.
        if (*(int*)((byte*)e + 0x4) == 0)
        {
            uiSize = 0;
        }
        else
        {
            uiSize = GetFileSize((uint)*(int*)((byte*)e + 0x4), 0);
        }
        return uiSize;
    }

    /// <summary>
    /// Reports the current byte offset of the open file. SetFilePointer with a zero distance and
    /// move method 1, which is relative to the current position, moves nothing and returns where
    /// the pointer already is, so this is a pure query.
    /// </summary>
    internal static uint kyp(
        Crafty.IO.Writers.CFileWriter* e)
    {
        uint uiOffset;

        if (*(int*)((byte*)e + 0x4) == 0)
        {
            uiOffset = 0;
        }
        else
        {
            uiOffset = SetFilePointer((uint)*(int*)((byte*)e + 0x4), 0, 0, 1);
        }
        return uiOffset;
    }

    /// <summary>
    /// Reports end-of-file as 1 when the current position equals the file size, both read as in kyo
    /// and kyp. With no handle it reports 1, so a writer without a file looks exhausted. Example:
    /// size 500 and position 500 give 1; position 499 gives 0.
    /// </summary>
    internal static byte kyq(
        Crafty.IO.Writers.CFileWriter* e)
    {
        uint uiFd;
        byte bAtEOF;

        uiFd = (uint)*(int*)((byte*)e + 0x4);
        if (uiFd == 0)
        {
            bAtEOF = 1;
        }
        else
        {
            bAtEOF = (byte)(GetFileSize((uint)*(int*)((byte*)e + 0x4), 0) ==
              SetFilePointer(uiFd, 0, 0, 1) ? 1 : 0);
        }
        return bAtEOF;
    }

    /// <summary>
    /// Moves the file pointer by iOffset according to the mode and returns the new low 32-bit
    /// offset, or 0 without a handle. The ESeekMode value is passed unchanged as the SetFilePointer
    /// move method, so its numeric values must match that API's begin, current and end codes.
    /// </summary>
    internal static uint kyr(
        Crafty.IO.Writers.CFileWriter* e,
        int iOffset,
        Crafty.IO.ESeekMode eSeekMode)
    {
        uint uiFd;
        uint uiNewOffset;

        uiFd = (uint)*(int*)((byte*)e + 0x4);
        if (uiFd == 0)
        {
            uiNewOffset = 0;
        }
        else
        {
            uiNewOffset = SetFilePointer(uiFd, iOffset, 0, (uint)eSeekMode);
        }
        return uiNewOffset;
    }

    internal static Crafty.IO.Writers.EWriter kyt(
        Crafty.IO.Writers.CMemoryWriter* e)
    {
        return Crafty.IO.Writers.EWriter.kMemory;
    }

    /// <summary>
    /// Returns the address of the CString embedded at offset 0xc, not a copy, so changes made
    /// through the pointer affect the writer itself.
    /// </summary>
    internal static Crafty.Types.CString* kyu(
        Crafty.IO.Writers.CMemoryWriter* e)
    {
        return (Crafty.Types.CString*)((byte*)e + 0xc);
    }

    /// <summary>
    /// Reads the flag byte at offset 0x4. While this byte is zero, every memory-writer query below
    /// returns its neutral value, which is 0 or end-of-file.
    /// </summary>
    internal static byte kyy(
        Crafty.IO.Writers.CMemoryWriter* e)
    {
        return *((byte*)e + 0x4);
    }

    /// <summary>
    /// Clears the flag at offset 0x4. Afterwards kzb and kzc report 0, kzd reports end-of-file and
    /// kze returns 0 without moving, although the position and size stored at 0x18 and 0x1c keep
    /// their values.
    /// </summary>
    internal static void kza(
        Crafty.IO.Writers.CMemoryWriter* e)
    {
        *((byte*)e + 0x4) = 0;
    }

    /// <summary>
    /// Returns the stored size at offset 0x1c, which kzd and kze use as the end limit, or 0 while
    /// the flag is clear.
    /// </summary>
    internal static uint kzb(
        Crafty.IO.Writers.CMemoryWriter* e)
    {
        uint uiBufferSize;

        if (*((byte*)e + 0x4) == 0)
        {
            uiBufferSize = 0;
        }
        else
        {
            uiBufferSize = (uint)*(int*)((byte*)e + 0x1c);
        }
        return uiBufferSize;
    }

    /// <summary>
    /// Returns the current position held at offset 0x18, or 0 while the flag is clear.
    /// </summary>
    internal static uint kzc(
        Crafty.IO.Writers.CMemoryWriter* e)
    {
        uint uiOffset;

        if (*((byte*)e + 0x4) == 0)
        {
            uiOffset = 0;
        }
        else
        {
            uiOffset = (uint)*(int*)((byte*)e + 0x18);
        }
        return uiOffset;
    }

    /// <summary>
    /// End-of-file here means the position equals the stored size, and a writer whose flag is clear
    /// counts as at end. Example: position 64 with size 64 gives 1.
    /// </summary>
    internal static byte kzd(
        Crafty.IO.Writers.CMemoryWriter* e)
    {
        byte bAtEOF;

        if (*((byte*)e + 0x4) == 0)
        {
            bAtEOF = 1;
        }
        else
        {
            bAtEOF = (byte)(*(int*)((byte*)e + 0x18) == *(int*)((byte*)e + 0x1c) ? 1 : 0);
        }
        return bAtEOF;
    }

    /// <summary>
    /// Seeks within the memory buffer without ever leaving it. kBegin first rewinds the base to 0,
    /// kEnd moves it to the size, and any other mode starts from the current position. The offset
    /// is then added, and the result is clamped to the range 0 through size, stored back at 0x18
    /// and returned. Example: size 100, position 40 and offset 80 in a current-relative mode give
    /// 120, clamped to 100; kBegin with offset -5 gives -5, clamped to 0.
    /// </summary>
    internal static uint kze(
        Crafty.IO.Writers.CMemoryWriter* e,
        int iOffset,
        Crafty.IO.ESeekMode eSeekMode)
    {
        int iNewOffset;
        uint uiNewOffset;

        if (*((byte*)e + 0x4) == 0)
        {
            uiNewOffset = 0;
        }
        else
        {
            // The switch only rebases the position field. A mode it does not list leaves the
            // position alone, which makes the seek relative to where the writer already is.
            switch (eSeekMode)
            {
                case Crafty.IO.ESeekMode.kBegin:
                    *(int*)((byte*)e + 0x18) = 0;
                    break;
                case Crafty.IO.ESeekMode.kEnd:
                    *(int*)((byte*)e + 0x18) = *(int*)((byte*)e + 0x1c);
                    break;
            }
            iNewOffset = *(int*)((byte*)e + 0x18) + iOffset;
            // Lower clamp: a negative iOffset can push the sum below zero, and such results become
            // 0.
            if (iNewOffset < 0)
            {
                iNewOffset = 0;
            }
            // uiNewOffset holds the size limit here, before it is reused for the result.
            uiNewOffset = (uint)*(int*)((byte*)e + 0x1c);
            if (iNewOffset > (int)uiNewOffset)
            {
                iNewOffset = (int)uiNewOffset;
            }
            *(int*)((byte*)e + 0x18) = iNewOffset;
            uiNewOffset = (uint)iNewOffset;
        }
        return uiNewOffset;
    }

    /// <summary>
    /// Rounds up in double precision and narrows back to float. Example: 2.1f gives 3.0f and -2.5f
    /// gives -2.0f, since rounding up moves toward positive infinity.
    /// </summary>
    internal static float ceilf(float _X)
    {

        return ((float)(ceil((double)_X)));
    }

    /// <summary>
    /// Raises in double through Math.Pow and narrows the result to float, so powers too large for
    /// float become infinity. Example: (2, 10) gives 1024.
    /// </summary>
    internal static float powf(float _X, float _Y)
    {
        return ((float)(Math.Pow(_X, _Y)));
    }

    /// <summary>
    /// Same rounding as ceilf under the float name ceil; for example 7.0f stays 7.0f.
    /// </summary>
    internal static float ceil(float _X)
    {
        return ((float)(ceil((double)_X)));
    }

    /// <summary>
    /// Same double-precision power as powf under the float name pow.
    /// </summary>
    internal static float pow(float _X, float _Y)
    {
        return ((float)(Math.Pow(_X, _Y)));
    }

    // Global functions;

    internal static float kzg(float sValue)
    {

        // Same ceiling as ceilf; for example 0.5f rounds to 1.0f.
        return ((float)(ceil((double)sValue)));
    }

    internal static float kzh(float sBase, float sPower)
    {
        // Float power computed through double, as in powf; for example (9, 0.5) gives 3.
        return ((float)(Math.Pow(sBase, sPower)));
    }

    //// CAlignedBoundingBox;

    internal static byte kzi(
        Crafty.Types.CAlignedBoundingBox* e,
        Crafty.Types.CAlignedBoundingBox* BoundingBox)
    {
        // Tests two axis-aligned boxes for overlap. Each box stores six floats: the three at 0x0,
        // 0x4 and 0x8 act as the lower corner, and the three at 0xc, 0x10 and 0x14 act as the
        // upper corner. The boxes collide only when, on all three axes, the other box starts no
        // later than this one ends and ends no earlier than this one starts.
        byte bCollision;

        // The comparisons are inclusive, so boxes that only touch count as colliding. Example on
        // x: this box spans 0 to 1 and the other spans 1 to 2, so both 1 <= 1 and 2 >= 0 hold.
        if ((*(float*)BoundingBox <= *(float*)((byte*)e + 0xc)) &&
            (*(float*)((byte*)BoundingBox + 0x4) <= *(float*)((byte*)e + 0x10)) &&
            (*(float*)((byte*)BoundingBox + 0x8) <= *(float*)((byte*)e + 0x14)) &&
            (*(float*)((byte*)BoundingBox + 0xc) >= *(float*)e) &&
            (*(float*)((byte*)BoundingBox + 0x10) >= *(float*)((byte*)e + 0x4)) &&
            (*(float*)((byte*)BoundingBox + 0x14) >= *(float*)((byte*)e + 0x8)))
        {
            bCollision = 1;
        }
        else
        {
            bCollision = 0;
        }
        return bCollision;
    }

    //// CTexture;

    internal static void kzm(
        Crafty.Types.CTexture* e,
        Crafty.Types.CImageData* pImageData)
    {
        // Replaces the image data pointer at offset 0x38. The texture deletes whatever it held
        // before, so any earlier image data must not be used after this call. Before that delete,
        // the old data's fields at 0x1c and 0x20 are passed to qel.
        Crafty.Types.CImageData* pCurrentImageData;

        pCurrentImageData = *(Crafty.Types.CImageData**)((byte*)e + 0x38);
        if (pCurrentImageData != null)
        {
            // The two inner fields are handed to qel before delete, because they can no longer be
            // read once the block is deleted.
            qel(*(int*)((byte*)pCurrentImageData + 0x1c));
            qel(*(int*)((byte*)pCurrentImageData + 0x20));
            delete(pCurrentImageData);
        }
        *(Crafty.Types.CImageData**)((byte*)e + 0x38) = pImageData;
    }

    //// CMaterial;

    internal static byte kzn(
        Crafty.Types.CMaterial* e)
    {
        // Reads the byte at decimal offset 28, which is 0x1c.
        return *((byte*)e + 28);
    }

    internal static byte kzo(
        Crafty.Types.CMaterial* e)
    {
        return *((byte*)e + 0x2f);
    }

    //// COptions;

    internal static Crafty.Types.CColor4* kzp(
        Crafty.Engine.COptions* e)
    {
        // Returns the address of the color stored inside the options at offset 0x16, so writes
        // through it change the options directly.
        return (Crafty.Types.CColor4*)((byte*)e + 0x16);
    }

    internal static byte kzq(
        Crafty.Engine.COptions* e)
    {
        return *((byte*)e + 0x22);
    }

    internal static void kzr(
        Crafty.Engine.COptions* e,
        uint uiRenderPass)
    {
        *(int*)((byte*)e + 0x4c) = (int)uiRenderPass;
    }

    /// <summary>
    /// Reads back the render pass that kzr stored at offset 0x4c. Both functions cast through a
    /// signed int, so the full 32-bit value round-trips.
    /// </summary>
    internal static uint kzs(
        Crafty.Engine.COptions* e)
    {
        return (uint)*(int*)((byte*)e + 0x4c);
    }

    //// CModification;

    internal static Crafty.Types.CString* kzt(
        Crafty.Configuration.GameInfo.CModification* e)
    {
        // Returns a pointer to the CString embedded at offset 0x34 of the modification, not to a
        // separate string.
        return (Crafty.Types.CString*)((byte*)e + 0x34);
    }

    //// CFileSystem;

    internal static Crafty.Configuration.GameInfo.CModification* kzu(
        Crafty.FileSystem.CFileSystem* e)
    {
        // Unlike kzt, this reads a pointer stored at offset 0x1c of the file system rather than
        // taking the address of an embedded field.
        return *(Crafty.Configuration.GameInfo.CModification**)((byte*)e + 0x1c);
    }

    //// CEntity;

    internal static Crafty.Collections.any* kzv(
        Crafty.Primitives.CEntity* e)
    {
        // Returns the address of the collection embedded at offset 0x40 of the entity.
        return (Crafty.Collections.any*)((byte*)e + 0x40);
    }

    //// CMeshIndex;

    internal static Crafty.Primitives.CMeshIndex* ihb(
        Crafty.Primitives.CMeshIndex* e,
        int iWorldCoordinateIndex,
        int iNormalIndex,
        int iTextureCoordinateIndex)
    {
        *(int*)e = iWorldCoordinateIndex;
        *(int*)((byte*)e + 0x4) = iNormalIndex;
        *(int*)((byte*)e + 0x8) = iTextureCoordinateIndex;
        // Fills the world-coordinate, normal and texture-coordinate indices at 0x0, 0x4 and 0x8 in
        // that order, and returns the same pointer so the call can be used in place.
        return e;
    }

    //// CMesh;

    internal static Crafty.Collections.aof* kzx(
        Crafty.Primitives.CMesh* e)
    {
        // Both mesh accessors return addresses of collections embedded in the mesh, at decimal
        // offsets 64 and 104, which are 0x40 and 0x68.
        return ((Crafty.Collections.aof*)(((byte*)e) + 64));
    }

    internal static Crafty.Collections.aoh* kzy(
        Crafty.Primitives.CMesh* e)
    {
        return ((Crafty.Collections.aoh*)(((byte*)e) + 104));
    }

    //// CSky;

    internal static void kzz(
        Crafty.Engine.CSky* e,
        Crafty.Engine.ESkyTexture eSkyTexture,
        Crafty.Types.CTexture* pTexture)
    {
        // Stores the texture in one of six pointer slots that start at offset 0 of the sky and are
        // 4 bytes apart; for example, slot 2 is written at offset 8. Slot numbers of 6 or more are
        // ignored.
        if ((int)eSkyTexture < 6)
        {
            *(Crafty.Types.CTexture**)((byte*)e + (uint)eSkyTexture * 4) = pTexture;
        }
    }

    //// CBSPObject::SInfo;

    internal static Crafty.Objects.EObjectType lab(
        Crafty.Objects.CBSPObject.CBSPObjectInfo* e)
    {
        // The BSP info functions return fixed answers: type kBSP here, and the bytes 0, 1, 0 and 0
        // from lae, laf, lag and lah.
        return Crafty.Objects.EObjectType.kBSP;
    }

    internal static byte lae(
        Crafty.Objects.CBSPObject.CBSPObjectInfo* e)
    {
        return 0;
    }

    internal static byte laf(
        Crafty.Objects.CBSPObject.CBSPObjectInfo* e)
    {
        return 1;
    }

    internal static byte lag(
        Crafty.Objects.CBSPObject.CBSPObjectInfo* e)
    {
        return 0;
    }

    internal static byte lah(
        Crafty.Objects.CBSPObject.CBSPObjectInfo* e)
    {
        return 0;
    }

    internal static Crafty.Objects.CObject* lai(
        Crafty.Objects.CBSPObject.CBSPObjectInfo* e,
        Crafty.FileSystem.CFileSystem* pFileSystem,
        Crafty.Engine.CMaterialManager* pMaterialManager)
    {
        // Creates a BSP object. Raw memory comes from @new, and lbf then constructs the object in
        // place with the file system and material manager. If @new gives null, the result is null.
        Crafty.Objects.CBSPObject* pBSPObject;
        Crafty.Objects.CObject* pObject;
        // bConstructed becomes true only after lbf returns. If lbf throws, the finally block
        // deletes the raw block and the exception continues.
        bool bConstructed = false;

        pBSPObject = (Crafty.Objects.CBSPObject*)
          @new(0xa4);
        try
        {
            if (pBSPObject != null)
            {
                pObject = (Crafty.Objects.CObject*)lbf(pBSPObject, pFileSystem, pMaterialManager);
            }
            else
            {
                pObject = null;
            }
            // This is also set when @new returned null, so nothing is deleted in that case.
            bConstructed = true;
        }
        finally
        {
            if (!bConstructed)
            {
                delete(pBSPObject);
            }
        }
        return pObject;
    }

    //// CBSPObject;

    internal static Crafty.Objects.EObjectType laj(
        Crafty.Objects.CBSPObject* e)
    {
        return Crafty.Objects.EObjectType.kBSP;
    }

    //// CBSPObject::SFace;

    internal static Crafty.Objects.CBSPObject.CBSPFace* lar(
        Crafty.Objects.CBSPObject.CBSPFace* e)
    {
        *(int*)e = 0;
        *(int*)((byte*)e + 0x4) = 0;
        *(int*)((byte*)e + 0x8) = 0;
        *(int*)((byte*)e + 0xc) = 0;
        *(sbyte*)((byte*)e + 0x13) = 0;
        *(sbyte*)((byte*)e + 0x14) = 0;
        // Clears the four ints at 0x0 through 0xc and the bytes at 0x13 and 0x14. The bytes at
        // 0x10 to 0x12 are not written.
        return e;
    }

    //// CBSPObject::SModel;

    internal static Crafty.Objects.CBSPObject.CBSPModel* las(
        Crafty.Objects.CBSPObject.CBSPModel* e)
    {
        *(int*)e = -1;
        *(sbyte*)((byte*)e + 0x10) = 0;
        *(int*)((byte*)e + 44) = 0;
        *(int*)((byte*)e + 48) = 0;
        // Starts the model with its first int at -1 and with the byte at 0x10 and the ints at
        // decimal offsets 44 and 48 cleared. The int at 48 is the field lat later passes to qel.
        return e;
    }

    internal static void lat(
        Crafty.Objects.CBSPObject.CBSPModel* e)
    {
        // Hands only the field at offset 48 to qel.
        qel(*(int*)((byte*)e + 48));
    }

    //// CBSPObject::SLeaf;

    internal static Crafty.Objects.CBSPObject.CBSPLeaf* lau(
        Crafty.Objects.CBSPObject.CBSPLeaf* e)
    {
        *(sbyte*)(e) = 0;
        // Only the first byte of the leaf is initialized.
        return e;
    }

    //// VectorT<CBSPObject::SFace>;

    internal static Crafty.Collections.anf* laz(
      Crafty.Collections.anf* pVector)
    {
        // Returns the vector pointer unchanged without writing to it.
        return (pVector);
    }

    //// CBSPObject;

    internal static byte lbi(
        Crafty.Objects.CBSPObject* e)
    {
        // Reads the byte at offset 0xc of the BSP object.
        return *((byte*)e + 0xc);
    }

    internal static void* lbn(
        Crafty.Engine.CSky* e,
        uint h)
    {
        // Destructor-style: bit 0 of h selects whether the sky's memory is deleted. The pointer is
        // returned either way, and it must not be dereferenced after a delete.
        if ((h & 1) != 0)
        {
            delete(e);
        }
        return e;
    }

    internal static void lbo(
        Crafty.Objects.CBSPObject* e,
        uint* uiCount,
        void** lpData)
    {
        // Resets a count and buffer pair. The count is set to 0, and a nonzero buffer word is
        // passed to free and then zeroed, so a second call frees nothing.
        uint uiValue;

        *(int*)uiCount = 0;
        uiValue = (uint)*(int*)lpData;
        if (uiValue != 0)
        {
            free(uiValue);
            *(int*)lpData = 0;
        }
    }

    //// CTokenizer::SToken;

    internal static c.CToken* lbq(
        c.CToken* e,
        c.EToken eToken,
        sbyte cChar)
    {
        *(int*)e = (int)eToken;
        *(sbyte*)((byte*)e + 0x4) = cChar;
        *(int*)((byte*)e + 0x8) = 0;
        // Builds a token from the given kind and character. The text pointer at 0x8 is zeroed, so
        // a later lbr or lef hands 0 to qel.
        return e;
    }

    internal static c.CToken* lbq(
        c.CToken* e,
        sbyte cChar)
    {
        *(int*)e = (int)c.EToken.kSymbol;
        *(sbyte*)((byte*)e + 0x4) = cChar;
        *(int*)((byte*)e + 0x8) = 0;
        // Same as the first overload, with the kind fixed to kSymbol.
        return e;
    }

    internal static c.CToken* lbq(
        c.CToken* e,
        sbyte* lpString)
    {
        // Builds a kText token that holds its own copy of the string and has character field 0.
        // The length is found by walking to the terminator, the buffer comes from qem with its
        // address stored at 0x8, and strcpy_s copies the string together with its terminator.
        int iSize;
        sbyte* lpToken;
        sbyte* lpTemp;

        *(int*)e = (int)c.EToken.kText;
        *(sbyte*)((byte*)e + 0x4) = 0;
        lpTemp = lpString;
        // The empty-string test skips the walk so that lpTemp stays on the terminator. Example:
        // for "abc" lpTemp stops three bytes on, giving iSize 4; for an empty string iSize is 1.
        if (*lpString != 0)
        {
            do
            {
                lpTemp++;
            }
            while (*lpTemp != 0);
        }
        // The +1 reserves room for the terminating zero that strcpy_s writes.
        iSize = ((int)lpTemp - (int)lpString) + 1;
        lpToken = (sbyte*)qem((uint)iSize);
        *(int*)((byte*)e + 0x8) = (int)lpToken;
        strcpy_s(lpToken, (uint)iSize, lpString);
        return e;
    }

    internal static void lbr(
        c.CToken* e)
    {
        // Passes the token's text pointer at 0x8 to qel; tokens built by the character overloads
        // hold 0 there.
        qel(*(int*)((byte*)e + 0x8));
    }

    internal static c.EToken lbs(
        c.CToken* e)
    {
        return (c.EToken)(*(int*)e);
    }

    internal static sbyte lbt(
        c.CToken* e)
    {
        return *(sbyte*)((byte*)e + 0x4);
    }

    internal static sbyte* lbu(
        c.CToken* e)
    {
        // Returns the stored text pointer itself, not a copy.
        return *(sbyte**)((byte*)e + 0x8);
    }

    //// CParser;

    internal static c.CParser* lcd(
        c.CParser* e,
        c.CTokenizer* pTokenizer)
    {
        *(int*)e = (int)pTokenizer;
        // Stores the tokenizer pointer as the parser's first field, keeping only its address.
        return e;
    }

    //// CBSPObject::SEntity;

    internal static void* lcf(
        Crafty.Objects.CBSPObject.CBSPEntity* e,
        uint h)
    {
        // Runs lan on the entity first, then deletes the memory only when bit 0 of h is set, in
        // the same way as lbn and lef.
        lan(e);
        if ((h & 1) != 0)
        {
            delete(e);
        }
        return e;
    }

    //// VectorT<CBSPObject::SEntity*>;

    internal static Crafty.Collections.bmr* lck(
        Crafty.Collections.bmr* pVector)
    {
        return (pVector);
    }

    //// CBSPObject::SVertex;

    internal static Crafty.Objects.CBSPObject.CBSPVertex* lco(
        Crafty.Objects.CBSPObject.CBSPVertex* e)
    {
        return e;
    }

    //// VectorBaseT<CBSPObject::SEntityPair*>;

    internal static unsafe byte lda(
        Crafty.Collections.ane* pVectorBase)
    {
        // Returns 1 when the entity-pair vector is empty, and a null begin also counts as empty.
        // In this wrapper, begin sits at 0x8 and end at 0xc because the base it wraps starts at
        // offset 0x4, as ldi shows.
        int iCapacity;
        byte bIsEmpty;
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x8);
        // This value is end minus begin in bytes; shifting right by 2 turns it into a count of
        // 4-byte pointers. Example: 12 bytes gives 3.
        iCapacity = *(int*)((byte*)pVectorBase + 0xc) - (int)lpBegin;
        if (lpBegin == null || (iCapacity >> 2) == 0)
        {
            bIsEmpty = 1;
        }
        else
        {
            bIsEmpty = 0;
        }
        return bIsEmpty;
    }

    /// <summary>
    /// Counts stored pointers as (end - begin) / 4, or returns 0 before any buffer exists.
    /// </summary>
    internal static unsafe uint ldb(
        Crafty.Collections.ane* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;
        uint Size;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x8);
        if (lpBegin == null)
        {
            Size = 0;
        }
        else
        {
            Size = (uint)((*(int*)((byte*)pVectorBase + 0xc) - (int)lpBegin) >> 2);
        }
        return Size;
    }

    /// <summary>
    /// Empties the vector while keeping its buffer, and both checks call _invalid_parameter_noinfo
    /// if begin lies past end. lpEnd is read from the same 0xc field it is measured against, so the
    /// tail to move is zero bytes. The memmove_s step is therefore skipped, and the net effect is
    /// that end is set back to begin.
    /// </summary>
    internal static unsafe void ldf(
        Crafty.Collections.ane* pVector)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpEnd;
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;
        int Size;
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpDestination;

        lpEnd = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVector + 0xc);
        if ((uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVector + 0x8)) > (uint)lpEnd)
        {
            _invalid_parameter_noinfo();
        }
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVector + 0x8);
        if ((uint)lpBegin > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVector + 0xc)))
        {
            _invalid_parameter_noinfo();
        }
        // Nothing is written when the vector is already empty.
        if ((byte)(((lpBegin == lpEnd ? 1 : 0) == 0 ? 1 : 0)) != 0)
        {
            Size = (((*(int*)((byte*)pVector + 0xc) -
              (int)lpEnd) >> 2) * 4);
            lpDestination = ((Crafty.Objects.CBSPObject.CBSPEntityPair**)
              (Size + (int)lpBegin));
            if (((*(int*)((byte*)pVector + 0xc) -
              (int)lpEnd) >> 2) > 0)
            {
                memmove_s(lpBegin, (uint)Size, lpEnd, (uint)Size);
            }
            *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVector + 0xc) = lpDestination;
        }
    }

    /// <summary>
    /// Returns the first element. It checks that begin is not past end and then that the vector is
    /// not empty, calling _invalid_parameter_noinfo in either case, before reading *begin.
    /// </summary>
    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntityPair* ldh(
        Crafty.Collections.ane* pVector)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpPosition;
        Crafty.Objects.CBSPObject.CBSPEntityPair* lpValue;

        lpPosition = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVector + 0x8);
        if ((uint)lpPosition > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVector + 0xc)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)lpPosition >= (uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVector + 0xc)))
        {
            _invalid_parameter_noinfo();
        }
        lpValue = *(Crafty.Objects.CBSPObject.CBSPEntityPair**)lpPosition;
        return lpValue;
    }

    /// <summary>
    /// Same checked front read as ldh.
    /// </summary>
    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntityPair* qum(
        Crafty.Collections.ane* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpPosition;
        Crafty.Objects.CBSPObject.CBSPEntityPair* lpValue;

        lpPosition = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x8);
        if ((uint)lpPosition > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0xc)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)lpPosition >= (uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0xc)))
        {
            _invalid_parameter_noinfo();
        }
        lpValue = *(Crafty.Objects.CBSPObject.CBSPEntityPair**)lpPosition;
        return lpValue;
    }

    /// <summary>
    /// Reads the element stored at the position that lem returns for the base embedded at offset
    /// 0x4.
    /// </summary>
    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntityPair* ldi(
        Crafty.Collections.ane* pVector)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpPosition;
        Crafty.Objects.CBSPObject.CBSPEntityPair* lpValue;

        lpPosition = lem((std.aoj*)((byte*)pVector + 0x4));
        lpValue = *(Crafty.Objects.CBSPObject.CBSPEntityPair**)lpPosition;
        return lpValue;
    }

    /// <summary>
    /// As ldi, but the position comes from quu.
    /// </summary>
    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntityPair* qun(
        Crafty.Collections.ane* pVector)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpPosition;
        Crafty.Objects.CBSPObject.CBSPEntityPair* lpValue;

        lpPosition = quu((std.aoj*)((byte*)pVector + 0x4));
        lpValue = *(Crafty.Objects.CBSPObject.CBSPEntityPair**)lpPosition;
        return lpValue;
    }

    //// VectorT<CBSPObject::SEntityPair*>;

    internal static void ldk(
        Crafty.Collections.anf* pVector)
    {
    }

    //// VectorBaseT<CBSPObject::SEntityPair*>;

    internal static unsafe std.aoj* ldl(
        std.aoj* pVectorBase)
    {
        *(int*)((byte*)pVectorBase + 0x4) = 0;
        *(int*)((byte*)pVectorBase + 0x8) = 0;
        *(int*)((byte*)pVectorBase + 0xc) = 0;
        // Resets begin, end and capacity end to null; the base's own layout puts them at 0x4, 0x8
        // and 0xc.
        return pVectorBase;
    }

    /// <summary>
    /// Releases the buffer through delete if one exists, then nulls all three pointers, so later
    /// size and empty checks see an empty vector and a second call deletes nothing.
    /// </summary>
    internal static unsafe void ldm(
      std.aoj* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4);
        if (lpBegin != null)
        {
            delete(lpBegin);
        }
        *(int*)((byte*)pVectorBase + 0x4) = 0;
        *(int*)((byte*)pVectorBase + 0x8) = 0;
        *(int*)((byte*)pVectorBase + 0xc) = 0;
    }

    //// VectorBaseT<CBSPObject::SEntity*>;

    internal static unsafe byte ldo(
        Crafty.Collections.bmq* pVectorBase)
    {
        // The SEntity vector functions here repeat the SEntityPair ones with the same offsets: ldo
        // matches lda, ldp matches ldb, ldv and qup match ldh, and ldw and quq match ldi and qun.
        int iCapacity;
        byte bIsEmpty;
        Crafty.Objects.CBSPObject.CBSPEntity** lpBegin;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x8);
        iCapacity = *(int*)((byte*)pVectorBase + 0xc) - (int)lpBegin;
        if (lpBegin == null || (iCapacity >> 2) == 0)
        {
            bIsEmpty = 1;
        }
        else
        {
            bIsEmpty = 0;
        }
        return bIsEmpty;
    }

    internal static unsafe uint ldp(
        Crafty.Collections.bmq* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpBegin;
        uint Size;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x8);
        if (lpBegin == null)
        {
            Size = 0;
        }
        else
        {
            Size = (uint)((*(int*)((byte*)pVectorBase + 0xc) - (int)lpBegin) >> 2);
        }
        return Size;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntity* ldv(
        Crafty.Collections.bmq* pVector)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpPosition;
        Crafty.Objects.CBSPObject.CBSPEntity*  lpValue;

        // The bounds checks run before the read, so an empty vector calls
        // _invalid_parameter_noinfo before *begin is read.
        lpPosition = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVector + 0x8);
        if ((uint)lpPosition > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVector + 0xc)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)lpPosition >= (uint)(*(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVector + 0xc)))
        {
            _invalid_parameter_noinfo();
        }
        lpValue = *(Crafty.Objects.CBSPObject.CBSPEntity**)lpPosition;
        return lpValue;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntity* qup(
        Crafty.Collections.bmq* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpPosition;
        Crafty.Objects.CBSPObject.CBSPEntity*  lpValue;

        lpPosition = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x8);
        if ((uint)lpPosition > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0xc)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)lpPosition >= (uint)(*(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0xc)))
        {
            _invalid_parameter_noinfo();
        }
        lpValue = *(Crafty.Objects.CBSPObject.CBSPEntity**)lpPosition;
        return lpValue;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntity* ldw(
        Crafty.Collections.bmq* pVector)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpPosition;
        Crafty.Objects.CBSPObject.CBSPEntity*  lpValue;

        lpPosition = lfa((std.bms*)((byte*)pVector + 0x4));
        lpValue = *(Crafty.Objects.CBSPObject.CBSPEntity**)lpPosition;
        return lpValue;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntity* quq(
        Crafty.Collections.bmq* pVector)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpPosition;
        Crafty.Objects.CBSPObject.CBSPEntity*  lpValue;

        lpPosition = qux((std.bms*)((byte*)pVector + 0x4));
        lpValue = *(Crafty.Objects.CBSPObject.CBSPEntity**)lpPosition;
        return lpValue;
    }

    //// VectorT<CBSPObject::SEntity*>;

    internal static void ldy(
        Crafty.Collections.bmr* pVector)
    {
    }

    //// VectorBaseT<CBSPObject::SEntity*>;

    internal static unsafe std.bms* ldz(
        std.bms* pVectorBase)
    {
        *(int*)((byte*)pVectorBase + 0x4) = 0;
        *(int*)((byte*)pVectorBase + 0x8) = 0;
        *(int*)((byte*)pVectorBase + 0xc) = 0;
        // Same reset as ldl, for the entity base.
        return pVectorBase;
    }

    /// <summary>
    /// Same release as ldm; the zeroing afterwards makes the call repeatable.
    /// </summary>
    internal static unsafe void lea(
      std.bms* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpBegin;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4);
        if (lpBegin != null)
        {
            delete(lpBegin);
        }
        *(int*)((byte*)pVectorBase + 0x4) = 0;
        *(int*)((byte*)pVectorBase + 0x8) = 0;
        *(int*)((byte*)pVectorBase + 0xc) = 0;
    }

    //// CTokenizer::SToken;

    internal static unsafe void* lef( // Destructor.
      c.CToken* e,
      uint h)
    {
        // Hands the token's text to qel before the optional delete, since the field cannot be read
        // after delete.
        qel(*(int*)((byte*)e + 0x8));
        if ((h & 1) != 0)
        {
            delete(e);
        }
        return e;
    }

    //// VectorBaseT<CBSPObject::SEntityPair*>;

    internal static unsafe std.amh* leg(
        std.aoj* pVectorBase,
        std.amh* pIterator)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpEnd;

        // Builds a begin iterator whose first word holds the owning base and whose second word
        // holds the begin pointer. The iterator is zeroed first, and the check calls
        // _invalid_parameter_noinfo if begin lies past end.
        lpEnd = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4);
        *(int*)pIterator = 0;
        if ((uint)lpEnd > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x8)))
        {
            _invalid_parameter_noinfo();
        }
        *(std.aoj**)pIterator = pVectorBase;
        *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pIterator + 0x4) = lpEnd;
        return pIterator;
    }

    internal static unsafe std.amh* leh(
        std.aoj* pVectorBase,
        std.amh* pIterator)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpEnd;

        // Builds the end iterator in the same way, using the end pointer. Iterators from the same
        // base are compared with lfk.
        lpEnd = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x8);
        *(int*)pIterator = 0;
        if ((uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4)) > (uint)lpEnd)
        {
            _invalid_parameter_noinfo();
        }
        *(std.aoj**)pIterator = pVectorBase;
        *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pIterator + 0x4) = lpEnd;
        return pIterator;
    }

    internal static unsafe uint lei(
        std.aoj* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;
        uint Size;

        // Size as (end - begin) / 4, using the base's own offsets 0x4 and 0x8.
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4);
        if (lpBegin == null)
        {
            Size = 0;
        }
        else
        {
            Size = (uint)((*(int*)((byte*)pVectorBase + 0x8) - (int)lpBegin) >> 2);
        }
        return Size;
    }

    internal static bool lej(
      std.aoj* pVectorBase)
    {
        int iCapacity;
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;

        // The vector is empty when there is no buffer or when begin equals end.
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4);
        iCapacity = *(int*)((byte*)pVectorBase + 0x8) - (int)lpBegin;
        return (byte)((lpBegin == null || (iCapacity >> 2) == 0 ? 1 : 0)) != 0;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntityPair** lek(
        std.aoj* pVectorBase,
        uint _Pos)
    {
        int iCapacity;
        bool bInRange;
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;
        Crafty.Objects.CBSPObject.CBSPEntityPair**  lpPosition;

        // Returns a pointer to slot _Pos. bInRange starts false, so a null buffer also fails the
        // check; otherwise _Pos must be below the element count. Example: with 3 elements, 0 to 2
        // are accepted and 3 is rejected.
        bInRange = false;
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4);
        if (lpBegin != null)
        {
            iCapacity = ((*(int*)((byte*)pVectorBase + 0x8) - (int)lpBegin) >> 2);
            // The unsigned comparison means no separate test for negative positions is needed.
            bInRange = _Pos < (uint)iCapacity;
        }
        if (!bInRange)
        {
            _invalid_parameter_noinfo();
        }
        // Pointer arithmetic scales _Pos by the 4-byte element size.
        lpPosition = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4) + _Pos;
        return lpPosition;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntityPair** qus(
        std.aoj* pVectorBase,
        uint _Pos)
    {
        // Same checked slot lookup as lek.
        int iCapacity;
        bool bInRange;
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;
        Crafty.Objects.CBSPObject.CBSPEntityPair**  lpPosition;

        bInRange = false;
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4);
        if (lpBegin != null)
        {
            iCapacity = ((*(int*)((byte*)pVectorBase + 0x8) - (int)lpBegin) >> 2);
            bInRange = _Pos < (uint)iCapacity;
        }
        if (!bInRange)
        {
            _invalid_parameter_noinfo();
        }
        lpPosition = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4) + _Pos;
        return lpPosition;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntityPair** lel(
        std.aoj* pVectorBase)
    {
        // Returns the begin pointer for front access, calling _invalid_parameter_noinfo if begin
        // is past end or the vector is empty.
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4);
        if ((uint)lpBegin > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x8)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)lpBegin >= (uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x8)))
        {
            _invalid_parameter_noinfo();
        }
        return lpBegin;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntityPair** qut(
        std.aoj* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;

        // Same front-pointer check as lel.
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4);
        if ((uint)lpBegin > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x8)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)lpBegin >= (uint)(*(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x8)))
        {
            _invalid_parameter_noinfo();
        }
        return lpBegin;
    }

    internal static unsafe bool leq(
        std.aoj* pVectorBase,
        uint _Capacity)
    {
        // Allocates room for _Capacity elements with nothing stored yet: begin and end both point
        // to the new block, and capacity end sits _Capacity * 4 bytes later. Example: _Capacity 3
        // puts capacity end 12 bytes after begin. With _Capacity 0 it returns false and leaves all
        // three pointers null.
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpValue;

        *(int*)((byte*)pVectorBase + 0x4) = 0;
        *(int*)((byte*)pVectorBase + 0x8) = 0;
        *(int*)((byte*)pVectorBase + 0xc) = 0;
        if (_Capacity == 0)
        {
            return false;
        }
        // 1073741823 times 4 is 4294967292, the largest multiple of 4 that fits in 32 bits, so
        // larger counts would overflow the byte size; lft is called for them.
        if (_Capacity > 1073741823)
        {
            lft();
        }
        lpValue = lfv(((std.aos*)pVectorBase), _Capacity);
        *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4) = lpValue;
        *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x8) = lpValue;
        *(int*)((byte*)pVectorBase + 0xc) = (((int)_Capacity * 4) + (int)lpValue);
        return true;
    }

    internal static unsafe void ler(
        std.aoj* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;

        // Same release and reset as ldm.
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4);
        if (lpBegin != null)
        {
            delete(lpBegin);
        }
        *(int*)((byte*)pVectorBase + 0x4) = 0;
        *(int*)((byte*)pVectorBase + 0x8) = 0;
        *(int*)((byte*)pVectorBase + 0xc) = 0;
    }

    //// XMemoryAllocatorT<CBSPObject::SEntityPair*>;

    internal static unsafe std.apo* les(
        std.apo* e,
        std.aos* _Al)
    {
        // Returns the first pointer as is; _Al is not read.
        return e;
    }

    //// VectorBaseT<CBSPObject::SEntity*>;

    internal static std.aos* ikw(
        std.aos* pMemoryAllocator)
    {
        return pMemoryAllocator;
    }

    internal static unsafe std.bmf* leu(
        std.bms* pVectorBase,
        std.bmf* pIterator)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpEnd;

        // Entity-pointer counterpart of leg.
        lpEnd = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4);
        *(int*)pIterator = 0;
        if ((uint)lpEnd > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x8)))
        {
            _invalid_parameter_noinfo();
        }
        *(std.bms**)pIterator = pVectorBase;
        *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pIterator + 0x4) = lpEnd;
        return pIterator;
    }

    internal static unsafe std.bmf* lev(
        std.bms* pVectorBase,
        std.bmf* pIterator)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpEnd;

        // Entity-pointer counterpart of leh.
        lpEnd = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x8);
        *(int*)pIterator = 0;
        if ((uint)(*(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4)) > (uint)lpEnd)
        {
            _invalid_parameter_noinfo();
        }
        *(std.bms**)pIterator = pVectorBase;
        *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pIterator + 0x4) = lpEnd;
        return pIterator;
    }

    internal static unsafe uint lew(
        std.bms* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpBegin;
        uint Size;

        // lew, lex, ley, quv, lez and quw mirror lei, lej, lek, qus, lel and qut for entity
        // pointers, with the same offsets and checks.
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4);
        if (lpBegin == null)
        {
            Size = 0;
        }
        else
        {
            Size = (uint)((*(int*)((byte*)pVectorBase + 0x8) - (int)lpBegin) >> 2);
        }
        return Size;
    }

    internal static unsafe bool lex(
      std.bms* pVectorBase)
    {
        int iCapacity;
        Crafty.Objects.CBSPObject.CBSPEntity** lpBegin;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4);
        iCapacity = *(int*)((byte*)pVectorBase + 0x8) - (int)lpBegin;
        return (byte)((lpBegin == null || (iCapacity >> 2) == 0 ? 1 : 0)) != 0;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntity** ley(
        std.bms* pVectorBase,
        uint _Pos)
    {
        int iCapacity;
        bool bInRange;
        Crafty.Objects.CBSPObject.CBSPEntity** lpBegin;
        Crafty.Objects.CBSPObject.CBSPEntity**  lpPosition;

        bInRange = false;
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4);
        if (lpBegin != null)
        {
            iCapacity = ((*(int*)((byte*)pVectorBase + 0x8) - (int)lpBegin) >> 2);
            bInRange = _Pos < (uint)iCapacity;
        }
        if (!bInRange)
        {
            _invalid_parameter_noinfo();
        }
        lpPosition = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4) + _Pos;
        return lpPosition;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntity** quv(
        std.bms* pVectorBase,
        uint _Pos)
    {
        int iCapacity;
        bool bInRange;
        Crafty.Objects.CBSPObject.CBSPEntity** lpBegin;
        Crafty.Objects.CBSPObject.CBSPEntity**  lpPosition;

        bInRange = false;
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4);
        if (lpBegin != null)
        {
            iCapacity = ((*(int*)((byte*)pVectorBase + 0x8) - (int)lpBegin) >> 2);
            bInRange = _Pos < (uint)iCapacity;
        }
        if (!bInRange)
        {
            _invalid_parameter_noinfo();
        }
        lpPosition = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4) + _Pos;
        return lpPosition;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntity** lez(
        std.bms* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpBegin;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4);
        if ((uint)lpBegin > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x8)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)lpBegin >= (uint)(*(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x8)))
        {
            _invalid_parameter_noinfo();
        }
        return lpBegin;
    }

    internal static unsafe Crafty.Objects.CBSPObject.CBSPEntity** quw(
        std.bms* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpBegin;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4);
        if ((uint)lpBegin > (uint)(*(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x8)))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)lpBegin >= (uint)(*(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x8)))
        {
            _invalid_parameter_noinfo();
        }
        return lpBegin;
    }

    internal static unsafe bool lfe(
        std.bms* pVectorBase,
        uint _Capacity)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpValue;

        *(int*)((byte*)pVectorBase + 0x4) = 0;
        *(int*)((byte*)pVectorBase + 0x8) = 0;
        *(int*)((byte*)pVectorBase + 0xc) = 0;
        if (_Capacity == 0)
        {
            return false;
        }
        // Same 32-bit size limit as in leq, handled here through lgb.
        if (_Capacity > 1073741823)
        {
            lgb();
        }
        // lgd supplies the block, and capacity end is set _Capacity * 4 bytes past it, as in leq.
        lpValue = lgd(((std.bmu*)pVectorBase), _Capacity);
        *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4) = lpValue;
        *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x8) = lpValue;
        *(int*)((byte*)pVectorBase + 0xc) = (((int)_Capacity * 4) + (int)lpValue);
        return true;
    }

    internal static unsafe void lff(
        std.bms* pVectorBase)
    {
        Crafty.Objects.CBSPObject.CBSPEntity** lpBegin;

        // Same release and reset as lea.
        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntity***)((byte*)pVectorBase + 0x4);
        if (lpBegin != null)
        {
            delete(lpBegin);
        }
        *(int*)((byte*)pVectorBase + 0x4) = 0;
        *(int*)((byte*)pVectorBase + 0x8) = 0;
        *(int*)((byte*)pVectorBase + 0xc) = 0;
    }

    //// XMemoryAllocatorT<CBSPObject::SEntity*>;

    internal static unsafe std.bmw* lfg(
        std.bmw* e,
        std.bmu* _Al)
    {
        return e;
    }

    //// XMemoryAllocatorT<CBSPObject::SEntity*>;

    internal static std.bmu* lfh(
        std.bmu* pMemoryAllocator)
    {
        return pMemoryAllocator;
    }

    //// XMemoryAllocatorT<CBSPObject::SEntity*>;

    internal static unsafe std.bmu* lfh(
        std.bmu* pMemoryAllocator,
        std.bmu* e)
    {
        return pMemoryAllocator;
    }

    //// VectorIterator<VectorBaseT<CBSPObject::SEntityPair*>, false>;

    internal static unsafe bool lfk(
        std.aqa* pIterator1,
        std.aqa* pIterator2)
    {
        int iResult1;

        // Returns true when two iterators point at different positions. The first iterator must
        // have an owning base and both must share it; otherwise _invalid_parameter_noinfo is
        // called before the positions are compared.
        iResult1 = *(int*)pIterator1;
        if ((iResult1 == 0 || iResult1 != *(int*)pIterator2))
        {
            _invalid_parameter_noinfo();
        }
        return (byte)((*(int*)((byte*)pIterator1 + 4) == *(int*)((byte*)pIterator2 + 4) ? 1 : 0) == 0 ? 1 : 0) != 0;
    }

    //// VectorIterator<VectorBaseT<CBSPObject::SEntity*>, false>;

    internal static unsafe bool lfn(
        std.bmx* pIterator1,
        std.bmx* pIterator2)
    {
        int iResult1;

        // Same inequality test as lfk, for entity-pointer iterators.
        iResult1 = *(int*)pIterator1;
        if ((iResult1 == 0 || iResult1 != *(int*)pIterator2))
        {
            _invalid_parameter_noinfo();
        }
        return (byte)((*(int*)((byte*)pIterator1 + 4) == *(int*)((byte*)pIterator2 + 4) ? 1 : 0) == 0 ? 1 : 0) != 0;
    }

    /// <summary>
    /// Unlike lei, this measures from begin to the capacity end at 0xc, giving the number of
    /// allocated slots. Example: after leq with 5 and nothing added, lei gives 0 and lfo gives 5.
    /// </summary>
    internal static unsafe uint lfo(
        std.aoj* pVectorBase)
    {
        uint Size;
        Crafty.Objects.CBSPObject.CBSPEntityPair** lpBegin;

        lpBegin = *(Crafty.Objects.CBSPObject.CBSPEntityPair***)((byte*)pVectorBase + 0x4);
        if (lpBegin == null)
        {
            Size = 0;
        }
        else
        {
            Size = (uint)((*(int*)((byte*)pVectorBase + 0xc) - (int)lpBegin) >> 2);
        }
        return Size;
    }
}

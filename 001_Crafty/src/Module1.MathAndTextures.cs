/*
 * Implements the engine's small value operations directly on raw struct memory: vector,
 * bounding-volume, color, string, 4x4 matrix and texture-scroll helpers, plus dispatchers that
 * route image data to per-format routines. Every struct is reached through a pointer and fixed
 * byte offsets, so each method depends on a field layout shared with the rest of Module1 rather
 * than on named fields. Constructors and arithmetic write into a caller-supplied pThis or pResult
 * and return that same pointer, so calls can be chained. Image data is routed by the int format
 * code at offset 4, and decompression swaps the pixel buffer at offset 32 for a new one. Texture
 * scrolling keeps an offset that UpdateTextureScroll advances, ApplyTextureScroll pushes into the
 * OpenGL texture matrix and ResetTextureScroll clears again.
 */
using System;
using System.Drawing;

using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualC;

internal partial class Module1
{
    /// <summary>
    /// OpenGL matrix-mode enum values (GL_MODELVIEW and GL_TEXTURE) passed to glMatrixMode by the
    /// texture-scroll methods.
    /// </summary>
    private const uint GlModelViewMode = 0x1700u;
    private const uint GlTextureMode = 0x1702u;

    /// <summary>
    /// Expands a box given as two float triples (offsets 0–8 and 12–20) into eight corner vertices
    /// of 12 bytes each, 96 bytes in all. Corners 0–3 use the first triple's z and walk (x0,y0),
    /// (x1,y0), (x1,y1), (x0,y1); corners 4–7 repeat that walk with the second triple's z. For
    /// triples (0,0,0) and (1,2,3), corner 2 is (1,2,0) and corner 7 is (0,2,3).
    /// </summary>
    internal static unsafe Crafty.Types.CBoundingBox* ConstructBoundingBox(Crafty.Types.CBoundingBox* pThis, Crafty.Types.CAlignedBoundingBox* BoundingBox)
    {
        *(float*)pThis = *(float*)BoundingBox;
        *(float*)((byte*)pThis + 4) = *(float*)((byte*)BoundingBox + 4);
        *(float*)((byte*)pThis + 8) = *(float*)((byte*)BoundingBox + 8);
        *(float*)((byte*)pThis + 12) = *(float*)((byte*)BoundingBox + 12);
        *(float*)((byte*)pThis + 16) = *(float*)((byte*)BoundingBox + 4);
        *(float*)((byte*)pThis + 20) = *(float*)((byte*)BoundingBox + 8);
        *(float*)((byte*)pThis + 24) = *(float*)((byte*)BoundingBox + 12);
        *(float*)((byte*)pThis + 28) = *(float*)((byte*)BoundingBox + 16);
        *(float*)((byte*)pThis + 32) = *(float*)((byte*)BoundingBox + 8);
        *(float*)((byte*)pThis + 36) = *(float*)BoundingBox;
        *(float*)((byte*)pThis + 40) = *(float*)((byte*)BoundingBox + 16);
        *(float*)((byte*)pThis + 44) = *(float*)((byte*)BoundingBox + 8);
        *(float*)((byte*)pThis + 48) = *(float*)BoundingBox;
        *(float*)((byte*)pThis + 52) = *(float*)((byte*)BoundingBox + 4);
        *(float*)((byte*)pThis + 56) = *(float*)((byte*)BoundingBox + 20);
        *(float*)((byte*)pThis + 60) = *(float*)((byte*)BoundingBox + 12);
        *(float*)((byte*)pThis + 64) = *(float*)((byte*)BoundingBox + 4);
        *(float*)((byte*)pThis + 68) = *(float*)((byte*)BoundingBox + 20);
        *(float*)((byte*)pThis + 72) = *(float*)((byte*)BoundingBox + 12);
        *(float*)((byte*)pThis + 76) = *(float*)((byte*)BoundingBox + 16);
        *(float*)((byte*)pThis + 80) = *(float*)((byte*)BoundingBox + 20);
        *(float*)((byte*)pThis + 84) = *(float*)BoundingBox;
        *(float*)((byte*)pThis + 88) = *(float*)((byte*)BoundingBox + 16);
        *(float*)((byte*)pThis + 92) = *(float*)((byte*)BoundingBox + 20);
        return pThis;
    }

    /// <summary>
    /// Component-wise sum into pResult. pResult may point at either input, since each component is
    /// read before its own slot is written and no later step reads an earlier slot.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* AddVector3(Crafty.Types.CVector3* pThis, Crafty.Types.CVector3* pResult, Crafty.Types.CVector3* Vector)
    {
        *(float*)pResult = (float)(*(float*)Vector + *(float*)pThis);
        *(float*)((byte*)pResult + 4) = (float)(*(float*)((byte*)Vector + 4) + *(float*)((byte*)pThis + 4));
        *(float*)((byte*)pResult + 8) = (float)(*(float*)((byte*)Vector + 8) + *(float*)((byte*)pThis + 8));
        return pResult;
    }


    /// <summary>
    /// Component-wise pThis minus Vector, so order matters: (5,0,0) minus (2,0,0) gives (3,0,0). As
    /// in AddVector3, pResult may point at an input.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* SubtractVector3(Crafty.Types.CVector3* pThis, Crafty.Types.CVector3* pResult, Crafty.Types.CVector3* Vector)
    {
        *(float*)pResult = (float)(*(float*)pThis - *(float*)Vector);
        *(float*)((byte*)pResult + 4) = (float)(*(float*)((byte*)pThis + 4) - *(float*)((byte*)Vector + 4));
        *(float*)((byte*)pResult + 8) = (float)(*(float*)((byte*)pThis + 8) - *(float*)((byte*)Vector + 8));
        return pResult;
    }


    /// <summary>
    /// Multiplies each of the three floats by fValue into pResult; pThis is left untouched unless
    /// pResult points at it.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* ScaleVector3(Crafty.Types.CVector3* pThis, Crafty.Types.CVector3* pResult, float fValue)
    {
        *(float*)pResult = (float)(*(float*)pThis * fValue);
        *(float*)((byte*)pResult + 4) = (float)(*(float*)((byte*)pThis + 4) * fValue);
        *(float*)((byte*)pResult + 8) = (float)(*(float*)((byte*)pThis + 8) * fValue);
        return pResult;
    }


    /// <summary>
    /// Euclidean length: the squares are summed in double, narrowed to float, then passed to
    /// Math.Sqrt. (3,4,0) gives 5 and a zero vector gives 0.
    /// </summary>
    internal static unsafe float GetVector3Length(Crafty.Types.CVector3* pThis)
    {
        double z;

        double y = *(float*)((byte*)pThis + 4);
        double x = *(float*)pThis;
        z = *(float*)((byte*)pThis + 8);
        return (float)Math.Sqrt((float)(x * x + y * y + z * z));
    }


    /// <summary>
    /// Copies the three origin floats to offsets 0–8 and stores Radius at offset 12, the field
    /// GetBoundingSphereVolume reads.
    /// </summary>
    internal static unsafe Crafty.Types.CBoundingSphere* ConstructBoundingSphere(Crafty.Types.CBoundingSphere* pThis, Crafty.Types.CVector3* Origin, float Radius)
    {
        *(float*)pThis = *(float*)Origin;
        *(float*)((byte*)pThis + 4) = *(float*)((byte*)Origin + 4);
        *(float*)((byte*)pThis + 8) = *(float*)((byte*)Origin + 8);
        *(float*)((byte*)pThis + 12) = Radius;
        return pThis;
    }


    /// <summary>
    /// Multiplies the radius at offset 12 by itself three times and by the constant, in double,
    /// narrowing to float at the end; a radius of 1 yields about 4.18879 and a radius of 2 eight
    /// times that, about 33.51.
    /// </summary>
    internal static unsafe float GetBoundingSphereVolume(Crafty.Types.CBoundingSphere* pThis)
    {
        return (float)((double)(*(float*)((byte*)pThis + 12) * 4.18879032135009765625 * *(float*)((byte*)pThis + 12)) * (double)*(float*)((byte*)pThis + 12));
    }


    internal static unsafe Crafty.Types.CColor3* ConstructColor3(Crafty.Types.CColor3* pThis, byte R, byte G, byte B)
    {
        *(byte*)pThis = R;
        *((byte*)pThis + 1) = G;
        *((byte*)pThis + 2) = B;
        return pThis;
    }


    /// <summary>
    /// The fourth byte is alpha; this overload sets it to 0, whereas the overloads that take a
    /// CColor3 set it to 255.
    /// </summary>
    internal static unsafe Crafty.Types.CColor4* ConstructColor4(Crafty.Types.CColor4* pThis, byte R, byte G, byte B)
    {
        *(byte*)pThis = R;
        *((byte*)pThis + 1) = G;
        *((byte*)pThis + 2) = B;
        *((byte*)pThis + 3) = 0;
        return pThis;
    }


    /// <summary>
    /// fabsf, fabs, abs and AbsValue all return the magnitude of a float, so -2.5 gives 2.5.
    /// </summary>
    internal static float fabsf(float _X)
    {
        return (float)Math.Abs(_X);
    }


    internal static float fabs(float _X)
    {
        return (float)Math.Abs(_X);
    }


    /// <summary>
    /// Copies only the three RGB bytes; the source's alpha byte is dropped.
    /// </summary>
    internal static unsafe Crafty.Types.CColor3* ConstructColor3(Crafty.Types.CColor3* pThis, Crafty.Types.CColor4* Color)
    {
        *(byte*)pThis = *(byte*)Color;
        *((byte*)pThis + 1) = *((byte*)Color + 1);
        *((byte*)pThis + 2) = *((byte*)Color + 2);
        return pThis;
    }


    /// <summary>
    /// Widens to four bytes with alpha 0, matching the three-byte ConstructColor4 rather than the
    /// CColor3 overload, which uses 255.
    /// </summary>
    internal static unsafe Crafty.Types.CColor4* ConvertColor3ToColor4(Crafty.Types.CColor3* pThis, Crafty.Types.CColor4* pResult)
    {
        *(byte*)pResult = *(byte*)pThis;
        *((byte*)pResult + 1) = *((byte*)pThis + 1);
        *((byte*)pResult + 2) = *((byte*)pThis + 2);
        *((byte*)pResult + 3) = 0;
        return pResult;
    }


    internal static unsafe Crafty.Types.CColor3* AssignColor4ToColor3(Crafty.Types.CColor3* pThis, Crafty.Types.CColor4* Color)
    {
        *(byte*)pThis = *(byte*)Color;
        *((byte*)pThis + 1) = *((byte*)Color + 1);
        *((byte*)pThis + 2) = *((byte*)Color + 2);
        return pThis;
    }


    /// <summary>
    /// Each channel gets rand() % 128 + 64, so 64 to 191 for a non-negative rand result; a rand
    /// value of 300 gives 44 + 64 = 108. The sbyte cast keeps the same bit pattern, so reading the
    /// byte back yields the 64–191 value.
    /// </summary>
    internal static unsafe void RandomizeColor3(Crafty.Types.CColor3* pThis)
    {
        *(sbyte*)pThis = (sbyte)((byte)(rand() % 128) + 64);
        *((sbyte*)pThis + 1) = (sbyte)((byte)(rand() % 128) + 64);
        *((sbyte*)pThis + 2) = (sbyte)((byte)(rand() % 128) + 64);
    }


    /// <summary>
    /// Tints each channel by the matching normal component: shade is the truncated |n| × 80 masked
    /// to 8 bits, plus rand() % 48, plus 64. The normal (0,1,0) gives R and B in 64–111 and G in
    /// 144–191, so the channel of the dominant axis comes out brighter.
    /// </summary>
    internal static unsafe void RandomizeColor3(Crafty.Types.CColor3* pThis, Crafty.Types.CVector3* Normal)
    {
        float fAbsZ, fNormalZ, fAbsY, fNormalY, fAbsX;

        float fNormalX = *(float*)Normal;
        fAbsX = (float)Math.Abs(fNormalX);
        uint uiShade = (uint)(fAbsX * 80.0) & 0xFF;
        *(sbyte*)pThis = (sbyte)(uiShade + (byte)(rand() % 48) + 64);
        fNormalY = *(float*)((byte*)Normal + 4);
        fAbsY = (float)Math.Abs(fNormalY);
        uiShade = (uint)(fAbsY * 80.0) & 0xFF;
        *((sbyte*)pThis + 1) = (sbyte)(uiShade + (byte)(rand() % 48) + 64);
        fNormalZ = *(float*)((byte*)Normal + 8);
        fAbsZ = (float)Math.Abs(fNormalZ);
        uiShade = (uint)(fAbsZ * 80.0) & 0xFF;
        *((sbyte*)pThis + 2) = (sbyte)(uiShade + (byte)(rand() % 48) + 64);
    }


    internal static unsafe Crafty.Types.CColor4* ConstructColor4(Crafty.Types.CColor4* pThis, byte R, byte G, byte B, byte A)
    {
        *(byte*)pThis = R;
        *((byte*)pThis + 1) = G;
        *((byte*)pThis + 2) = B;
        *((byte*)pThis + 3) = A;
        return pThis;
    }


    /// <summary>
    /// Copies RGB and sets alpha to 255, making the result opaque.
    /// </summary>
    internal static unsafe Crafty.Types.CColor4* ConstructColor4(Crafty.Types.CColor4* pThis, Crafty.Types.CColor3* Color)
    {
        *(byte*)pThis = *(byte*)Color;
        *((byte*)pThis + 1) = *((byte*)Color + 1);
        *((byte*)pThis + 2) = *((byte*)Color + 2);
        *((byte*)pThis + 3) = byte.MaxValue;
        return pThis;
    }


    /// <summary>
    /// Narrows pThis into pResult by copying the first three bytes; pThis's alpha is not carried
    /// over.
    /// </summary>
    internal static unsafe Crafty.Types.CColor3* ConvertColor4ToColor3(Crafty.Types.CColor4* pThis, Crafty.Types.CColor3* pResult)
    {
        *(byte*)pResult = *(byte*)pThis;
        *((byte*)pResult + 1) = *((byte*)pThis + 1);
        *((byte*)pResult + 2) = *((byte*)pThis + 2);
        return pResult;
    }


    /// <summary>
    /// Assignment counterpart of the CColor3 constructor: RGB copied, alpha forced to 255.
    /// </summary>
    internal static unsafe Crafty.Types.CColor4* AssignColor3ToColor4(Crafty.Types.CColor4* pThis, Crafty.Types.CColor3* Color)
    {
        *(byte*)pThis = *(byte*)Color;
        *((byte*)pThis + 1) = *((byte*)Color + 1);
        *((byte*)pThis + 2) = *((byte*)Color + 2);
        *((byte*)pThis + 3) = byte.MaxValue;
        return pThis;
    }


    /// <summary>
    /// Same 64–191 random channels as RandomizeColor3, with alpha fixed at 255.
    /// </summary>
    internal static unsafe void RandomizeColor4(Crafty.Types.CColor4* pThis)
    {
        *(sbyte*)pThis = (sbyte)((byte)(rand() % 128) + 64);
        *((sbyte*)pThis + 1) = (sbyte)((byte)(rand() % 128) + 64);
        *((sbyte*)pThis + 2) = (sbyte)((byte)(rand() % 128) + 64);
        *((byte*)pThis + 3) = byte.MaxValue;
    }


    /// <summary>
    /// Normal-tinted randomization identical to the CColor3 version (|n| × 80 + rand() % 48 + 64
    /// per channel), then alpha fixed at 255.
    /// </summary>
    internal static unsafe void RandomizeColor4(Crafty.Types.CColor4* pThis, Crafty.Types.CVector3* Normal)
    {
        float fAbsZ, fNormalZ, fAbsY, fNormalY, fAbsX;

        float fNormalX = *(float*)Normal;
        fAbsX = (float)Math.Abs(fNormalX);
        uint uiShade = (uint)(fAbsX * 80.0) & 0xFF;
        *(sbyte*)pThis = (sbyte)(uiShade + (byte)(rand() % 48) + 64);
        fNormalY = *(float*)((byte*)Normal + 4);
        fAbsY = (float)Math.Abs(fNormalY);
        uiShade = (uint)(fAbsY * 80.0) & 0xFF;
        *((sbyte*)pThis + 1) = (sbyte)(uiShade + (byte)(rand() % 48) + 64);
        fNormalZ = *(float*)((byte*)Normal + 8);
        fAbsZ = (float)Math.Abs(fNormalZ);
        uiShade = (uint)(fAbsZ * 80.0) & 0xFF;
        *((sbyte*)pThis + 2) = (sbyte)(uiShade + (byte)(rand() % 48) + 64);
        *((byte*)pThis + 3) = byte.MaxValue;
    }


    /// <summary>
    /// Scans the NUL-terminated input for its terminator to get the length, stores that length in
    /// both ints at offsets 0 and 4, requests length + 1 bytes from qem, keeps the returned pointer
    /// in the int at offset 8 and copies the text with its terminator. For "abc" the length is 3
    /// and 4 bytes are requested; an empty input skips the scan, giving length 0 and a 1-byte
    /// buffer. Keeping a pointer in an int slot ties this layout to 4-byte pointers.
    /// </summary>
    internal static unsafe Crafty.Types.CString* ConstructString(Crafty.Types.CString* pThis, sbyte* lpString)
    {
        sbyte* pEnd = lpString;
        if (*lpString != 0)
        {
            do
            {
                pEnd++;
            }
            while (*pEnd != 0);
        }
        uint uiLength = (uint)(int)(pEnd - lpString);
        *(int*)pThis = (int)uiLength;
        *(int*)((byte*)pThis + 4) = (int)uiLength;
        void* pBuffer = qem(uiLength + 1u);
        *(int*)((byte*)pThis + 8) = (int)pBuffer;
        // The size limit passed to strcpy_s is read back from offset 4, so it equals the buffer
        // size just requested.
        strcpy_s((sbyte*)pBuffer, (uint)(*(int*)((byte*)pThis + 4) + 1), lpString);
        return pThis;
    }


    /// <summary>
    /// Hands the buffer pointer at offset 8 to qel only while the int at offset 4 is non-negative;
    /// ConstructString sets that int to the string length.
    /// </summary>
    internal static unsafe void DestroyString(Crafty.Types.CString* pThis)
    {
        if (*(int*)((byte*)pThis + 4) >= 0)
        {
            qel(*(int*)((byte*)pThis + 8));
        }
    }


    /// <summary>
    /// floorf, floor and FloorValue round toward negative infinity, so -1.5 becomes -2 and 1.5
    /// becomes 1.
    /// </summary>
    internal static float floorf(float _X)
    {
        return (float)Math.Floor(_X);
    }


    internal static float floor(float _X)
    {
        return (float)Math.Floor(_X);
    }


    internal static float FloorValue(float sValue)
    {
        return (float)Math.Floor(sValue);
    }


    /// <summary>
    /// Dispatches on the format code at offset 4: codes 0, 1 and 2 each go to their own routine and
    /// that routine's byte result is returned; code 3 and any other code return 0 without a call.
    /// </summary>
    internal static unsafe byte CheckImageData(Crafty.Types.CImageData* pThis)
    {
        switch (*(int*)((byte*)pThis + 4))
        {
            case 0:
                return hdh(pThis);
            case 1:
                return hdi(pThis);
            case 2:
                return hdj(pThis);
        }
        return 0;
    }


    /// <summary>
    /// Two-level dispatch: the format code at offset 4 (0–3) picks a routine pair and the layout
    /// code at offset 20 (0 or 1) picks one of that pair, so format 2 with layout 1 calls hdp. Any
    /// other combination returns without doing anything.
    /// </summary>
    internal static unsafe void ProcessImageData(Crafty.Types.CImageData* pThis)
    {
        switch (*(int*)((byte*)pThis + 4))
        {

            case 0:
                switch (*(int*)((byte*)pThis + 20))
                {
                    case 0:
                        {
                            hdk(pThis);
                            break;
                        }
                    case 1:
                        {
                            hdl(pThis);
                            break;
                        }
                }
                break;

            case 1:
                switch (*(int*)((byte*)pThis + 20))
                {
                    case 0:
                        {
                            hdm(pThis);
                            break;
                        }
                    case 1:
                        {
                            hdn(pThis);
                            break;
                        }
                }
                break;

            case 2:
                switch (*(int*)((byte*)pThis + 20))
                {
                    case 0:
                        {
                            hdo(pThis);
                            break;
                        }
                    case 1:
                        {
                            hdp(pThis);
                            break;
                        }
                }
                break;

            case 3:
                switch (*(int*)((byte*)pThis + 20))
                {
                    case 0:
                        {
                            hdq(pThis);
                            break;
                        }
                    case 1:
                        {
                            hdr(pThis);
                            break;
                        }
                }
                break;

            default:
                break;
        }

    }


    /// <summary>
    /// Runs only when the compression code at offset 24 is nonzero. It sizes a new buffer, decodes
    /// the old buffer at offset 32 into it, then clears the code, releases the old buffer with qel
    /// and stores the new pointer, so a second call does nothing.
    /// </summary>
    internal static unsafe void DecompressImageData(Crafty.Types.CImageData* pThis)
    {
        if (*(int*)((byte*)pThis + 24) != 0)
        {
            byte* pDecompressed;
            uint uiComponentSize;

            // Component byte size per format code: 1 for 0, 2 for 1, 4 for 2 and 3, and 0
            // otherwise, which makes the requested size 0. With offsets 8, 0 and 12 holding 64, 3
            // and 32 and format 1, the request is 64 × 3 × 2 × 32 = 12288 bytes.
            switch (*(int*)((byte*)pThis + 4))
            {
                case 0:
                    uiComponentSize = 1u;
                    break;
                case 1:
                    uiComponentSize = 2u;
                    break;
                case 2:
                    uiComponentSize = 4u;
                    break;
                case 3:
                    uiComponentSize = 4u;
                    break;
                default:
                    uiComponentSize = 0u;
                    break;
            }
            pDecompressed = (byte*)qem((uint)(*(int*)((byte*)pThis + 8) * *(int*)pThis) * uiComponentSize * (uint)(*(int*)((byte*)pThis + 12)));
            // Compression codes 1 to 4 map to cases 0 to 3: codes 1 and 2 both call hde, differing
            // only in the final argument (1 or 0), code 3 calls hdf and code 4 calls hdg. Each
            // gets the ints at offsets 8 and 12, the source buffer and the destination.
            switch (*(int*)((byte*)pThis + 24) - 1)
            {

                case 0:
                    hde((uint)(*(int*)((byte*)pThis + 8)), (uint)(*(int*)((byte*)pThis + 12)), *(int*)((byte*)pThis + 32), pDecompressed, 1);
                    break;

                case 1:
                    hde((uint)(*(int*)((byte*)pThis + 8)), (uint)(*(int*)((byte*)pThis + 12)), *(int*)((byte*)pThis + 32), pDecompressed, 0);
                    break;

                case 2:
                    hdf((uint)(*(int*)((byte*)pThis + 8)), (uint)(*(int*)((byte*)pThis + 12)), *(int*)((byte*)pThis + 32), pDecompressed);
                    break;

                case 3:
                    hdg((uint)(*(int*)((byte*)pThis + 8)), (uint)(*(int*)((byte*)pThis + 12)), *(int*)((byte*)pThis + 32), pDecompressed);
                    break;
            }
            *(int*)((byte*)pThis + 24) = 0;
            // The old buffer is read by the decode above, so it is released only after decoding; a
            // code above 4 reaches here with no decode and still has its buffer replaced.
            qel(*(int*)((byte*)pThis + 32));
            *(int*)((byte*)pThis + 32) = (int)pDecompressed;
        }
    }


    /// <summary>
    /// Routes a channel-count change to the routine for the format code at offset 4 (hdw for 0
    /// through hdz for 3); other codes leave the image unchanged.
    /// </summary>
    internal static unsafe void SetImageDataChannels(Crafty.Types.CImageData* pThis, uint uiChannels)
    {
        switch (*(int*)((byte*)pThis + 4))
        {

            case 0:
                hdw(pThis, uiChannels);
                break;

            case 1:
                hdx(pThis, uiChannels);
                break;

            case 2:
                hdy(pThis, uiChannels);
                break;

            case 3:
                hdz(pThis, uiChannels);
                break;
        }
    }


    /// <summary>
    /// Returns a pixel pointer only for format 0, choosing hea or heb by the layout code at offset
    /// 20; every other format or layout returns null, so callers must check the result.
    /// </summary>
    internal static unsafe byte* GetImageDataPixels(Crafty.Types.CImageData* pThis)
    {
        if (*(int*)((byte*)pThis + 4) == 0)
        {
            int iLayout = *(int*)((byte*)pThis + 20);
            switch (iLayout)
            {
                case 0:
                    return hea(pThis);
                case 1:
                    return heb(pThis);
            }
        }
        return null;
    }


    /// <summary>
    /// Returns the pointer ConstructString stored at offset 8, which holds the NUL-terminated text.
    /// </summary>
    internal static unsafe sbyte* GetStringBuffer(Crafty.Types.CString* pThis)
    {
        return (sbyte*)*(int*)((byte*)pThis + 8);
    }


    /// <summary>
    /// Releases both buffers through qel: the one at offset 28 and the one at offset 32 that
    /// DecompressImageData replaces.
    /// </summary>
    internal static unsafe void DestroyImageData(Crafty.Types.CImageData* pThis)
    {
        qel(*(int*)((byte*)pThis + 28));
        qel(*(int*)((byte*)pThis + 32));
    }


    /// <summary>
    /// The texture's name string sits at offset 0, so the texture pointer itself is reinterpreted
    /// as the CString pointer.
    /// </summary>
    internal static unsafe Crafty.Types.CString* GetTextureName(Crafty.Types.CTexture* pThis)
    {
        return (Crafty.Types.CString*)pThis;
    }


    /// <summary>
    /// Reads the manager pointer held as an int at offset 60.
    /// </summary>
    internal static unsafe Crafty.Engine.CTextureManager* GetTextureManager(Crafty.Types.CTexture* pThis)
    {
        return (Crafty.Engine.CTextureManager*)*(int*)((byte*)pThis + 60);
    }


    /// <summary>
    /// Releases the same two buffers as DestroyImageData, then deletes the object itself only when
    /// bit 0 of uiFlags is set. pThis is returned either way, so after a delete it must not be
    /// dereferenced.
    /// </summary>
    internal static unsafe void* DeleteImageData(Crafty.Types.CImageData* pThis, uint uiFlags)
    {
        qel(*(int*)((byte*)pThis + 28));
        qel(*(int*)((byte*)pThis + 32));
        if ((uiFlags & 1) != 0)
        {
            delete(pThis);
        }
        return pThis;
    }


    /// <summary>
    /// The proxy's type code is the int at offset 4.
    /// </summary>
    internal static unsafe uint GetMaterialProxyType(Crafty.Types.Proxies.CMaterialProxy* pThis)
    {
        return (uint)(*(int*)((byte*)pThis + 4));
    }


    /// <summary>
    /// Returns 1 when the int at offset 0 equals 4, otherwise 0.
    /// </summary>
    internal static unsafe byte IsMaterialOfTypeFour(Crafty.Types.CMaterial* pThis)
    {
        byte bResult = (byte)(*(int*)pThis == 4 ? 1 : 0);
        return bResult;
    }


    /// <summary>
    /// Compares the text buffers at offset 8 with _stricmp, ignoring case: negative, zero or
    /// positive as Key0 sorts before, equal to or after Key1. pThis is not read. The hash below
    /// folds case the same way with tolower, so keys that differ only in letter case hash alike.
    /// </summary>
    internal static unsafe int CompareStringsCaseInsensitive(Crafty.Collections.Hashers.CCaseInsensitiveStringHasher* pThis, Crafty.Types.CString* Key0, Crafty.Types.CString* Key1)
    {
        sbyte* pKey1 = (sbyte*)*(int*)((byte*)Key1 + 8);
        return _stricmp((sbyte*)*(int*)((byte*)Key0 + 8), pKey1);
    }


    /// <summary>
    /// Folds each character with tolower and accumulates hash × 5 + character in unsigned
    /// arithmetic that wraps on overflow. "Ab" gives 97, then 97 × 5 + 98 = 583; an empty string
    /// gives 0.
    /// </summary>
    internal static unsafe uint HashStringCaseInsensitive(Crafty.Collections.Hashers.CCaseInsensitiveStringHasher* pThis, Crafty.Types.CString* Key)
    {
        sbyte ch;
        sbyte* pChar;
        uint uiHash = 0u;
        pChar = (sbyte*)*(int*)((byte*)Key + 8);
        ch = *pChar;
        if (ch != 0)
        {
            do
            {
                uiHash = (uint)tolower(ch) + uiHash * 5u;
                pChar++;
                ch = *pChar;
            }
            while (ch != 0);
        }
        return uiHash;
    }


    /// <summary>
    /// The light manager pointer is stored as an int at offset 52 of the material manager.
    /// </summary>
    internal static unsafe Crafty.Engine.CLightManager* GetLightManager(Crafty.Engine.CMaterialManager* pThis)
    {
        return (Crafty.Engine.CLightManager*)*(int*)((byte*)pThis + 52);
    }


    /// <summary>
    /// Calls hef on the texture, then deletes the texture object only when bit 0 of uiFlags is set;
    /// the returned pThis must not be used after a delete.
    /// </summary>
    internal static unsafe void* DeleteTexture(Crafty.Types.CTexture* pThis, uint uiFlags)
    {
        hef(pThis);
        if ((uiFlags & 1) != 0)
        {
            delete(pThis);
        }
        return pThis;
    }


    /// <summary>
    /// Reads three flag bytes at offsets 44–46. Pass 0 accepts a material when byte 44 is zero and
    /// either byte 46 is set or byte 45 is zero; pass 1 accepts it when byte 44 or byte 45 is set.
    /// Bytes (0,1,1) pass both, (0,0,any) only pass 0, (0,1,0) only pass 1; any pass number other
    /// than 0 or 1 returns 0.
    /// </summary>
    internal static unsafe byte IsMaterialInRenderPass(Crafty.Types.CMaterial* pThis, uint uiRenderPass)
    {
        byte bFlag44 = *((byte*)pThis + 44);
        byte bFlag45 = *((byte*)pThis + 45);
        byte bFlag46 = *((byte*)pThis + 46);

        byte bFirstPass = (byte)(bFlag44 == 0 && (bFlag46 != 0 || bFlag45 == 0) ? 1 : 0);
        byte bSecondPass = (byte)(bFlag44 != 0 || bFlag45 != 0 ? 1 : 0);

        if (uiRenderPass == 0)
        {
            return bFirstPass;
        }

        if (uiRenderPass == 1)
        {
            return bSecondPass;
        }

        return 0;
    }


    [SpecialName]
    internal static unsafe std.ob* AssignOb(std.ob* pThis, std.ob* pOther)
    {
        return pThis;
    }


    [SpecialName]
    internal static unsafe std.os* AssignOs(std.os* pThis, std.os* pOther)
    {
        return pThis;
    }


    /// <summary>
    /// The frame count is the int at offset 24; the current frame index is kept at offset 28.
    /// </summary>
    internal static unsafe uint GetTextureFrameCount(Crafty.Types.CTexture* pThis)
    {
        return (uint)(*(int*)((byte*)pThis + 24));
    }


    /// <summary>
    /// Stores uiCurrent with no check against the frame count at offset 24.
    /// </summary>
    internal static unsafe void SetTextureCurrentFrame(Crafty.Types.CTexture* pThis, uint uiCurrent)
    {
        *(int*)((byte*)pThis + 28) = (int)uiCurrent;
    }


    /// <summary>
    /// Texture pointers start at offset 36, four bytes apart: index 0 reads offset 36 and index 1
    /// offset 40. Index 2 would land on offset 44, where IsMaterialInRenderPass reads flag bytes,
    /// so only 0 and 1 address texture slots; no bounds check is made.
    /// </summary>
    internal static unsafe Crafty.Types.CTexture* GetMaterialTexture(Crafty.Types.CMaterial* pThis, uint uiIndex)
    {
        return (Crafty.Types.CTexture*)*(int*)((byte*)pThis + 36 + (int)(uiIndex * 4u));
    }


    /// <summary>
    /// Advances the scroll offset at 12 by the speed at 16 times the elapsed time; speed 0.5 over 2
    /// time units moves the offset by 1.0. The offset is never wrapped, so it keeps growing.
    /// </summary>
    internal static unsafe void UpdateTextureScroll(Crafty.Types.Proxies.CTextureScrollProxy* pThis, float fTimeElapsed)
    {
        *(float*)((byte*)pThis + 12) = (float)((double)*(float*)((byte*)pThis + 16) * (double)fTimeElapsed + (double)*(float*)((byte*)pThis + 12));
    }


    /// <summary>
    /// Only when the offset is nonzero: switches to the texture matrix, translates by the offset
    /// along x, rotates by the angle at offset 20 in degrees around z, and returns to modelview
    /// mode. These calls multiply onto the current texture matrix, so without ResetTextureScroll
    /// the effect would build up from one draw to the next.
    /// </summary>
    internal static unsafe void ApplyTextureScroll(Crafty.Types.Proxies.CTextureScrollProxy* pThis)
    {
        if (*(float*)((byte*)pThis + 12) != 0f)
        {
            glMatrixMode(GlTextureMode);
            glTranslatef(*(float*)((byte*)pThis + 12), 0f, 0f);
            glRotatef(*(float*)((byte*)pThis + 20), 0f, 0f, 1f);
            glMatrixMode(GlModelViewMode);
        }
    }

    /// <summary>
    /// Loads identity into the texture matrix under the same nonzero-offset test as
    /// ApplyTextureScroll, so an Apply and Reset pair with no update between them undoes exactly
    /// what was applied.
    /// </summary>
    internal static unsafe void ResetTextureScroll(Crafty.Types.Proxies.CTextureScrollProxy* pThis)
    {
        if (*(float*)((byte*)pThis + 12) != 0f)
        {
            glMatrixMode(GlTextureMode);
            glLoadIdentity();
            glMatrixMode(GlModelViewMode);
        }
    }


    internal static float abs(float _X)
    {
        return (float)Math.Abs(_X);
    }


    internal static float AbsValue(float sValue)
    {
        return (float)Math.Abs(sValue);
    }


    /// <summary>
    /// Zeroes the three ints at offsets 0, 4 and 8; the other overloads pass their work to hgr and
    /// hgn instead.
    /// </summary>
    internal static unsafe Crafty.Types.CMatrix* ConstructMatrix(Crafty.Types.CMatrix* pThis)
    {
        *(int*)pThis = 0;
        *(int*)((byte*)pThis + 4) = 0;
        *(int*)((byte*)pThis + 8) = 0;
        return pThis;
    }


    internal static unsafe Crafty.Types.CMatrix* ConstructMatrix(Crafty.Types.CMatrix* pThis, Crafty.Types.CMatrix* Matrix)
    {
        hgr(pThis, Matrix);
        return pThis;
    }


    internal static unsafe Crafty.Types.CMatrix* ConstructMatrix(Crafty.Types.CMatrix* pThis, float fValue)
    {
        hgn(pThis, fValue);
        return pThis;
    }


    /// <summary>
    /// Passes Matrix first and pThis second, the reverse of the copy constructor's order, so Matrix
    /// takes the position pThis holds there.
    /// </summary>
    internal static unsafe void CopyMatrixTo(Crafty.Types.CMatrix* pThis, Crafty.Types.CMatrix* Matrix)
    {
        hgr(Matrix, pThis);
    }


    /// <summary>
    /// cosf, sinf, cos, sin, SinAngle and CosAngle take radians, compute in double and narrow to
    /// float.
    /// </summary>
    internal static float cosf(float _X)
    {
        return (float)Math.Cos(_X);
    }


    internal static float sinf(float _X)
    {
        return (float)Math.Sin(_X);
    }


    internal static float cos(float _X)
    {
        return (float)Math.Cos(_X);
    }


    internal static float sin(float _X)
    {
        return (float)Math.Sin(_X);
    }


    internal static float SinAngle(float sAngle)
    {
        return (float)Math.Sin(sAngle);
    }


    internal static float CosAngle(float sAngle)
    {
        return (float)Math.Cos(sAngle);
    }


    /// <summary>
    /// A default 4x4 matrix starts as identity, not zeros.
    /// </summary>
    internal static unsafe Crafty.Types.CMatrix44* ConstructMatrix44(Crafty.Types.CMatrix44* pThis)
    {
        SetMatrix44Identity(pThis);
        return pThis;
    }


    /// <summary>
    /// Copies 16 doubles from fMatrix, one row of four per loop pass, narrowing each to float in
    /// the same order; the counter runs 4, 3, 2, 1 and stops at 0.
    /// </summary>
    internal static unsafe Crafty.Types.CMatrix44* ConstructMatrix44(Crafty.Types.CMatrix44* pThis, a.qp* fMatrix)
    {
        double* pSource = (double*)fMatrix;
        float* pDest = (float*)pThis;
        uint uiRow = 4u;
        do
        {
            pDest[0] = (float)pSource[0];
            pDest[1] = (float)pSource[1];
            pDest[2] = (float)pSource[2];
            pDest[3] = (float)pSource[3];
            pSource += 4;
            pDest += 4;
        }
        while (--uiRow > 0u);
        return pThis;
    }


    /// <summary>
    /// Writes 1 at float indices 0, 5, 10 and 15, the diagonal of the 16-float block, and 0
    /// everywhere else.
    /// </summary>
    internal static unsafe void SetMatrix44Identity(Crafty.Types.CMatrix44* pThis)
    {
        *(float*)pThis = 1f;
        *(float*)((byte*)pThis + 4) = 0f;
        *(float*)((byte*)pThis + 8) = 0f;
        *(float*)((byte*)pThis + 12) = 0f;
        *(float*)((byte*)pThis + 16) = 0f;
        *(float*)((byte*)pThis + 20) = 1f;
        *(float*)((byte*)pThis + 24) = 0f;
        *(float*)((byte*)pThis + 28) = 0f;
        *(float*)((byte*)pThis + 32) = 0f;
        *(float*)((byte*)pThis + 36) = 0f;
        *(float*)((byte*)pThis + 40) = 1f;
        *(float*)((byte*)pThis + 44) = 0f;
        *(float*)((byte*)pThis + 48) = 0f;
        *(float*)((byte*)pThis + 52) = 0f;
        *(float*)((byte*)pThis + 56) = 0f;
        *(float*)((byte*)pThis + 60) = 1f;
    }


    /// <summary>
    /// Adds Matrix44 into pThis element by element, four floats per pass over four rows; pThis
    /// changes in place.
    /// </summary>
    internal static unsafe void AddMatrix44(Crafty.Types.CMatrix44* pThis, Crafty.Types.CMatrix44* Matrix44)
    {
        float* pSource = (float*)Matrix44;
        float* pDest = (float*)pThis;
        uint uiRow = 4u;
        do
        {
            pDest[0] = (float)(pSource[0] + pDest[0]);
            pDest[1] = (float)(pSource[1] + pDest[1]);
            pDest[2] = (float)(pSource[2] + pDest[2]);
            pDest[3] = (float)(pDest[3] + pSource[3]);
            pDest += 4;
            pSource += 4;
        }
        while (--uiRow > 0u);
    }


    /// <summary>
    /// Subtracts Matrix44 from pThis in place, element by element; the order is pThis minus
    /// Matrix44.
    /// </summary>
    internal static unsafe void SubtractMatrix44(Crafty.Types.CMatrix44* pThis, Crafty.Types.CMatrix44* Matrix44)
    {
        float* pSource = (float*)Matrix44;
        float* pDest = (float*)pThis;
        uint uiRow = 4u;
        do
        {
            pDest[0] = (float)(pDest[0] - pSource[0]);
            pDest[1] = (float)(pDest[1] - pSource[1]);
            pDest[2] = (float)(pDest[2] - pSource[2]);
            pDest[3] = (float)(pDest[3] - pSource[3]);
            pDest += 4;
            pSource += 4;
        }
        while (--uiRow > 0u);
    }


    /// <summary>
    /// Multiplies all 16 floats in place by fScale; a scale of 0 clears the matrix.
    /// </summary>
    internal static unsafe void ScaleMatrix44(Crafty.Types.CMatrix44* pThis, float fScale)
    {
        float* pDest = (float*)pThis;
        uint uiRow = 4u;
        do
        {
            pDest[0] = (float)(pDest[0] * fScale);
            pDest[1] = (float)(pDest[1] * fScale);
            pDest[2] = (float)(pDest[2] * fScale);
            pDest[3] = (float)(pDest[3] * fScale);
            pDest += 4;
        }
        while (--uiRow > 0u);
    }


    /// <summary>
    /// Swaps the six off-diagonal pairs (float indices 1↔4, 2↔8, 3↔12, 6↔9, 7↔13, 11↔14) in place;
    /// the diagonal stays.
    /// </summary>
    internal static unsafe void TransposeMatrix44(Crafty.Types.CMatrix44* pThis)
    {
        float fSwap = *(float*)((byte*)pThis + 4);
        *(float*)((byte*)pThis + 4) = *(float*)((byte*)pThis + 16);
        *(float*)((byte*)pThis + 16) = fSwap;
        fSwap = *(float*)((byte*)pThis + 8);
        *(float*)((byte*)pThis + 8) = *(float*)((byte*)pThis + 32);
        *(float*)((byte*)pThis + 32) = fSwap;
        fSwap = *(float*)((byte*)pThis + 12);
        *(float*)((byte*)pThis + 12) = *(float*)((byte*)pThis + 48);
        *(float*)((byte*)pThis + 48) = fSwap;
        fSwap = *(float*)((byte*)pThis + 24);
        *(float*)((byte*)pThis + 24) = *(float*)((byte*)pThis + 36);
        *(float*)((byte*)pThis + 36) = fSwap;
        fSwap = *(float*)((byte*)pThis + 28);
        *(float*)((byte*)pThis + 28) = *(float*)((byte*)pThis + 52);
        *(float*)((byte*)pThis + 52) = fSwap;
        fSwap = *(float*)((byte*)pThis + 44);
        *(float*)((byte*)pThis + 44) = *(float*)((byte*)pThis + 56);
        *(float*)((byte*)pThis + 56) = fSwap;
    }


    /// <summary>
    /// Expands along the first row: the six 2x2 minors of the last two rows (indices 8–15) are
    /// computed once in double and reused in the four 3x3 cofactors built with row 1. For the
    /// identity only dMinor0 is nonzero and the result is 1.
    /// </summary>
    internal static unsafe float GetMatrix44Determinant(Crafty.Types.CMatrix44* pThis)
    {
        float* m = (float*)pThis;
        double dMinor0 = (double)m[15] * m[10] - (double)m[14] * m[11];
        double dMinor1 = (double)m[9] * m[15] - (double)m[13] * m[11];
        double dMinor2 = (double)m[14] * m[9] - (double)m[13] * m[10];
        double dMinor3 = (double)m[8] * m[15] - (double)m[11] * m[12];
        double dMinor4 = (double)m[8] * m[14] - (double)m[12] * m[10];
        double dMinor5 = (double)m[8] * m[13] - (double)m[9] * m[12];
        return (float)((m[5] * dMinor0 - m[6] * dMinor1 + m[7] * dMinor2) * m[0] - (m[4] * dMinor0 - m[6] * dMinor3 + m[7] * dMinor4) * m[1] + (m[4] * dMinor1 - m[5] * dMinor3 + m[7] * dMinor5) * m[2] - (m[4] * dMinor2 - m[5] * dMinor4 + m[6] * dMinor5) * m[3]);
    }


    /// <summary>
    /// Treats the vertex as (x, y, z, 1): each result is the dot product of the rows at indices
    /// 0–3, 4–7 and 8–11 with it, the fourth entry acting as translation; the last row is ignored
    /// and nothing is divided. Identity with 5 at index 3 maps (1,2,3) to (6,2,3). pResult must not
    /// point at Vertex, since r[0] is written before v[0] is read again.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* TransformVertex(Crafty.Types.CMatrix44* pThis, Crafty.Types.CVector3* pResult, Crafty.Types.CVector3* Vertex)
    {
        float* m = (float*)pThis;
        float* v = (float*)Vertex;
        float* r = (float*)pResult;
        r[0] = (float)((double)m[1] * v[1] + (double)v[0] * m[0] + (double)m[2] * v[2] + m[3]);
        r[1] = (float)((double)m[4] * v[0] + (double)m[5] * v[1] + (double)m[6] * v[2] + m[7]);
        r[2] = (float)((double)m[8] * v[0] + (double)m[9] * v[1] + (double)m[10] * v[2] + m[11]);
        return pResult;
    }

}

using System;
using System.Runtime.CompilerServices;
using Crafty.Collections;
using Crafty.Engine;
using Crafty.FileSystem;
using Crafty.Images;
using Crafty.IO.Readers;
using Crafty.IO.Writers;
using Crafty.Types;
using Crafty.Types.Proxies;
using std;

internal partial class Module1
{
[SpecialName]
internal static unsafe xd* hnb(xd* self, xd* other)
{
	return self;
}

[SpecialName]
internal static unsafe xh* hnc(xh* self, xh* other)
{
	return self;
}

[SpecialName]
internal static unsafe xl* hnd(xl* self, xl* other)
{
	return self;
}

[SpecialName]
internal static unsafe xn* hne(xn* self, xn* other)
{
	return self;
}

[SpecialName]
internal static unsafe xp* hnf(xp* self, xp* other)
{
	return self;
}

[SpecialName]
internal static unsafe xr* hng(xr* self, xr* other)
{
	return self;
}

[SpecialName]
internal static unsafe xt* hnh(xt* self, xt* other)
{
	return self;
}

/// <summary>
/// Multiplies Vertex by the matrix's upper three rows, reading entries 0–2, 4–6 and 8–10 of m. The
/// remaining entries are never read, so no fourth-column term is added. The output goes into
/// result, which is also returned. For example, with m[0], m[5] and m[10] equal to 2 and the other
/// read entries zero, (1,2,3) becomes (2,4,6).
/// </summary>
internal static unsafe CVector3* hhs(CMatrix44* self, CVector3* result, CVector3* Vertex)
{
	result->x = self->m[1] * Vertex->y + Vertex->x * self->m[0] + self->m[2] * Vertex->z;
	result->y = self->m[4] * Vertex->x + self->m[5] * Vertex->y + self->m[6] * Vertex->z;
	result->z = self->m[8] * Vertex->x + self->m[9] * Vertex->y + self->m[10] * Vertex->z;
	return result;
}

internal static unsafe void hhu(CProgram* self)
{
}

internal static unsafe void hhv(CProgram* self)
{
}

/// <summary>
/// Dot product of the two vectors; (1,2,3) with (4,5,6) gives 4 + 10 + 18 = 32.
/// </summary>
internal static unsafe float hhw(CVector3* self, CVector3* Vector)
{
	return Vector->y * self->y + Vector->x * self->x + Vector->z * self->z;
}

/// <summary>
/// Starts an empty owned string with room for iCapacity characters. qem is asked for one extra byte
/// so the terminating zero written next always fits, which means iCapacity never counts the
/// terminator.
/// </summary>
internal static unsafe CString* hay(CString* self, int iCapacity)
{
	self->iLength = 0;
	self->iCapacity = iCapacity;
	void* buffer = qem((uint)(iCapacity + 1));
	self->lpString = (sbyte*)buffer;
	*(sbyte*)buffer = 0;
	return self;
}

/// <summary>
/// Assignment that delegates to hhz and returns self so calls can be chained.
/// </summary>
internal static unsafe CString* hhy(CString* self, CString* String)
{
	hhz(self, String);
	return self;
}

/// <summary>
/// Copies String into self. Self-assignment is skipped, so the buffer is never released while it is
/// also the source.
/// </summary>
internal static unsafe void hhz(CString* self, CString* String)
{
	if (self != String)
	{
		// A negative capacity marks a borrowed buffer, as set by the bStatic constructor. Self
		// releases its own buffer only if it owns one, then shares the same pointer and the
		// negative capacity instead of copying.
		if (String->iCapacity < 0)
		{
			if (self->iCapacity >= 0)
			{
				qel(self->lpString);
			}
			self->iLength = String->iLength;
			self->iCapacity = String->iCapacity;
			self->lpString = String->lpString;
		}
		else
		{
			// hiz is given the source length before the copy. strcpy_s is bounded by capacity plus
			// one byte for the terminator, and is skipped when self's capacity is still negative
			// afterwards.
			hiz(self, String->iLength);
			int capacity = self->iCapacity;
			if (capacity >= 0)
			{
				strcpy_s(self->lpString, (uint)(capacity + 1), String->lpString);
			}
		}
	}
}

/// <summary>
/// An empty source returns at once. Otherwise hiz receives the combined length before strcat_s,
/// whose bound is capacity plus the terminator byte.
/// </summary>
internal static unsafe void hia(CString* self, CString* String)
{
	int iLength = String->iLength;
	if (iLength != 0)
	{
		hiz(self, iLength + self->iLength);
		strcat_s(self->lpString, (uint)(self->iCapacity + 1), String->lpString);
	}
}

internal static unsafe int hib(CString* self)
{
	return self->iLength;
}

internal static unsafe CString* hay(CString* self, int iLength, int iCapacity, sbyte* lpString)
{
	self->iLength = iLength;
	self->iCapacity = iCapacity;
	self->lpString = lpString;
	return self;
}

/// <summary>
/// Registers hid to run at process exit through _atexit_m.
/// </summary>
internal static void hic()
{
	_atexit_m(hid);
}

/// <summary>
/// Returns 1 when both strings have the same length and match character by character ignoring
/// letter case, with a forward and a backward slash counted as equal, so "Maps\A.bmp" equals
/// "maps/a.BMP". Different lengths return 0 before any character is read.
/// </summary>
internal static unsafe byte hie(CString* self, CString* String)
{
	if (self->iLength != String->iLength)
	{
		return 0;
	}
	sbyte* current = self->lpString;
	sbyte* other = String->lpString;
	sbyte character = *current;
	while (character != 0)
	{
		if (*other == 0)
		{
			break;
		}
		// On a case-insensitive mismatch the pair still passes if both characters are path
		// separators (92 is a backslash, 47 a slash). Any other mismatch returns 0.
		if (tolower(character) != tolower(*other))
		{
			character = *current;
			if (character != 92 && character != 47)
			{
				return 0;
			}
			sbyte otherCharacter = *other;
			if (otherCharacter != 92 && otherCharacter != 47)
			{
				return 0;
			}
		}
		current++;
		other++;
		character = *current;
	}
	return 1;
}

/// <summary>
/// Case-sensitive wildcard match of the whole pString against pSearch. 42 is '*', matching any run
/// including an empty one, and 63 is '?', matching exactly one character. Returns 1 on a match and
/// 0 otherwise.
/// </summary>
internal static unsafe byte hif(sbyte* pString, sbyte* pSearch)
{
	sbyte search = *pSearch;
	while (search != 0)
	{
		if (search == 42)
		{
			sbyte* next = pSearch + 1;
			// A doubled '*' is collapsed by stepping past one and re-reading the pattern. A '*'
			// that ends the pattern matches the rest of the string outright.
			if (*next != 42)
			{
				if (*next == 0)
				{
					return 1;
				}
				// For a '*' followed by more pattern, the remaining pattern is tried recursively
				// at each position of pString. For "*.png" against "a.png", the try at 'a' fails
				// and the try at ".png" succeeds.
				pSearch = next;
				while (*pString != 0)
				{
					if (hif(pString, pSearch) != 0)
					{
						return 1;
					}
					pString++;
				}
				return 0;
			}
			pSearch = next;
		}
		else if (search == 63)
		{
			if (*pString == 0)
			{
				return 0;
			}
			pSearch++;
			pString++;
		}
		else
		{
			sbyte character = *pString;
			if (character == 0)
			{
				return 0;
			}
			if (search != character)
			{
				return 0;
			}
			pSearch++;
			pString++;
		}
		search = *pSearch;
	}
	// The pattern is used up, so the match holds only when pString has been consumed too; "ab"
	// against the pattern "a" returns 0.
	return (byte)((*pString == 0) ? 1 : 0);
}

/// <summary>
/// Same matcher as hif, but literal characters are compared after tolower on both sides; '*' and
/// '?' keep the same meaning.
/// </summary>
internal static unsafe byte hig(sbyte* pString, sbyte* pSearch)
{
	sbyte search = *pSearch;
	while (search != 0)
	{
		if (search == 42)
		{
			sbyte* next = pSearch + 1;
			if (*next != 42)
			{
				if (*next == 0)
				{
					return 1;
				}
				pSearch = next;
				while (*pString != 0)
				{
					if (hig(pString, pSearch) != 0)
					{
						return 1;
					}
					pString++;
				}
				return 0;
			}
			pSearch = next;
		}
		else if (search == 63)
		{
			if (*pString == 0)
			{
				return 0;
			}
			pSearch++;
			pString++;
		}
		else
		{
			sbyte character = *pString;
			if (character == 0)
			{
				return 0;
			}
			if (tolower(*pSearch) != tolower(character))
			{
				return 0;
			}
			pSearch++;
			pString++;
		}
		search = *pSearch;
	}
	return (byte)((*pString == 0) ? 1 : 0);
}

/// <summary>
/// Chooses the case-insensitive matcher (hig) or the case-sensitive one (hif). Self is the text and
/// String the pattern; qqj below does the same for two free strings.
/// </summary>
internal static unsafe byte hih(CString* self, CString* String, byte bCaseInsensitive)
{
	if (bCaseInsensitive != 0)
	{
		return hig(self->lpString, String->lpString);
	}
	return hif(self->lpString, String->lpString);
}

internal static unsafe byte qqj(CString* String0, CString* String1, byte bCaseInsensitive)
{
	if (bCaseInsensitive != 0)
	{
		return hig(String0->lpString, String1->lpString);
	}
	return hif(String0->lpString, String1->lpString);
}

/// <summary>
/// Returns the index of the first occurrence of String in self, or -1 when String is empty or
/// longer than self. Each start from 0 up to the length difference is compared with strncmp or
/// _strnicmp over String's length, so searching "abcabc" for "bc" returns 1.
/// </summary>
internal static unsafe int hii(CString* self, CString* String, byte bCaseInsensitive)
{
	int length = self->iLength;
	int searchLength = String->iLength;
	if (length < searchLength || searchLength == 0)
	{
		return -1;
	}
	if (bCaseInsensitive == 0)
	{
		for (int index = 0; index <= self->iLength - String->iLength; index++)
		{
			if (strncmp(self->lpString + index, String->lpString, (uint)String->iLength) == 0)
			{
				return index;
			}
		}
	}
	else
	{
		for (int index = 0; index <= self->iLength - String->iLength; index++)
		{
			if (_strnicmp(self->lpString + index, String->lpString, (uint)String->iLength) == 0)
			{
				return index;
			}
		}
	}
	return -1;
}

/// <summary>
/// Like hii, but scans start positions from the last possible one down to 0, so searching "abcabc"
/// for "bc" returns 4.
/// </summary>
internal static unsafe int hij(CString* self, CString* String, byte bCaseInsensitive)
{
	int length = self->iLength;
	int searchLength = String->iLength;
	if (length < searchLength || searchLength == 0)
	{
		return -1;
	}
	if (bCaseInsensitive == 0)
	{
		for (int index = length - searchLength; index >= 0; index--)
		{
			if (strncmp(self->lpString + index, String->lpString, (uint)String->iLength) == 0)
			{
				return index;
			}
		}
	}
	else
	{
		for (int index = length - searchLength; index >= 0; index--)
		{
			if (_strnicmp(self->lpString + index, String->lpString, (uint)String->iLength) == 0)
			{
				return index;
			}
		}
	}
	return -1;
}

internal static unsafe void hjc(CTexture* self)
{
}

internal static unsafe CVector2* hbq(CVector2* self, float X, float Y)
{
	self->x = X;
	self->y = Y;
	return self;
}

/// <summary>
/// Adds Vector into self component by component and returns self.
/// </summary>
internal static unsafe CVector3* hjd(CVector3* self, CVector3* Vector)
{
	self->x = Vector->x + self->x;
	self->y = Vector->y + self->y;
	self->z = Vector->z + self->z;
	return self;
}

/// <summary>
/// Scales the vector to unit length in place. A zero vector is left as is rather than divided by
/// zero. For (3,0,4) the length is 5 and the result is (0.6,0,0.8).
/// </summary>
internal static unsafe void hje(CVector3* self)
{
	float length = (float)Math.Sqrt((double)(self->x * self->x + self->y * self->y + self->z * self->z));
	if (length != 0f)
	{
		float factor = (float)(1.0 / (double)length);
		self->x *= factor;
		self->y = factor * self->y;
		self->z *= factor;
	}
}

/// <summary>
/// Returns 1 only when each component differs by strictly less than fEpsilon. A difference exactly
/// equal to fEpsilon, or an fEpsilon of zero or less, gives 0.
/// </summary>
internal static unsafe byte hjf(CVector3* self, CVector3* Vector, float fEpsilon)
{
	if (Math.Abs(self->x - Vector->x) < fEpsilon && Math.Abs(self->y - Vector->y) < fEpsilon && Math.Abs(self->z - Vector->z) < fEpsilon)
	{
		return 1;
	}
	return 0;
}

/// <summary>
/// Multiplies all three components by fScale in place.
/// </summary>
internal static unsafe void hjg(CVector3* self, float fScale)
{
	self->x *= fScale;
	self->y = self->y * fScale;
	self->z = fScale * self->z;
}

/// <summary>
/// Writes the cross product self × Vector into result and returns result; (1,0,0) × (0,1,0) gives
/// (0,0,1).
/// </summary>
internal static unsafe CVector3* hjh(CVector3* self, CVector3* result, CVector3* Vector)
{
	result->x = Vector->z * self->y - Vector->y * self->z;
	result->y = self->z * Vector->x - self->x * Vector->z;
	result->z = Vector->y * self->x - Vector->x * self->y;
	return result;
}

/// <summary>
/// Stores Vector0 × Vector1 in self by calling hjh with self as the result.
/// </summary>
internal static unsafe CVector3* qqk(CVector3* self, CVector3* Vector0, CVector3* Vector1)
{
	hjh(Vector0, self, Vector1);
	return self;
}

internal static unsafe void* hjl(CImageData* self)
{
	return self->pPaletteData;
}

internal static unsafe EImageType hjm(CBINImage* self)
{
	return EImageType.IT_BIN;
}

internal static unsafe EImageType hjr(CBMPImage* self)
{
	return EImageType.IT_BMP;
}

/// <summary>
/// Each image format's read and write members forward to the shared hkw and hkx routines, cast to
/// CILImage, with a per-format numeric code. The BMP, GIF, JPG, PNG, PSD, PSP and TGA pairs differ
/// only in that code.
/// </summary>
internal static unsafe byte hju(CBMPImage* self, IReader* Reader, CImageData** pImageData)
{
	return hkw((CILImage*)self, Reader, 1056u, pImageData);
}

internal static unsafe byte hjv(CBMPImage* self, IWriter* Writer, CImageData* pImageData)
{
	return hkx((CILImage*)self, Writer, 1056u, pImageData);
}

internal static unsafe EImageType hjw(CGIFImage* self)
{
	return EImageType.IT_GIF;
}

internal static unsafe byte hjz(CGIFImage* self, IReader* Reader, CImageData** pImageData)
{
	return hkw((CILImage*)self, Reader, 1078u, pImageData);
}

internal static unsafe byte hka(CGIFImage* self, IWriter* Writer, CImageData* pImageData)
{
	return hkx((CILImage*)self, Writer, 1078u, pImageData);
}

internal static unsafe uint hkb(CImageData* self)
{
	return (uint)self->iSize;
}

internal static unsafe EChannelType hkc(CImageData* self)
{
	return self->eChannelType;
}

internal static unsafe uint hkd(CImageData* self)
{
	return (uint)self->iWidth;
}

internal static unsafe uint hke(CImageData* self)
{
	return (uint)self->iHeight;
}

internal static unsafe EPaletteType hkf(CImageData* self)
{
	return self->ePaletteType;
}

/// <summary>
/// Returns how many palette entries the palette type implies: type 0 gives 256, type 1 gives 65536,
/// and any other type gives 0.
/// </summary>
internal static unsafe uint hkg(CImageData* self)
{
	int paletteType = (int)self->ePaletteType;
	if (paletteType == 0)
	{
		return 256u;
	}
	if (paletteType != 1)
	{
		return 0u;
	}
	return 65536u;
}

internal static unsafe void* hkh(CImageData* self)
{
	return self->pPixelData;
}

internal static unsafe uint hkj(CLump* self)
{
	return (uint)self->iSize;
}

internal static unsafe byte* hkk(CLump* self)
{
	return self->pData;
}

internal static unsafe CLump* hkq(CMemoryReader* self)
{
	return self->pLump;
}

internal static unsafe CLump* hkr(CMemoryWriter* self)
{
	return self->pLump;
}

/// <summary>
/// The path is copied through hhz, so a borrowed path string is shared rather than duplicated.
/// </summary>
internal static unsafe void hky(CTexture* self, CString* Path)
{
	hhz(&self->szPath, Path);
}

internal static unsafe void hkz(CMaterial* self, CString* Path)
{
	hhz(&self->szPath, Path);
}

internal static unsafe void hla(CMaterial* self, CTexture* pTexture0)
{
	self->pTexture0 = pTexture0;
}

internal static unsafe byte hlb(CTextureManager* self)
{
	return self->bPowerOfTwoEnforced;
}

internal static unsafe EImageType hni(CJPGImage* self)
{
	return EImageType.IT_JPG;
}

internal static unsafe byte hnl(CJPGImage* self, IReader* Reader, CImageData** pImageData)
{
	return hkw((CILImage*)self, Reader, 1061u, pImageData);
}

internal static unsafe byte hnm(CJPGImage* self, IWriter* Writer, CImageData* pImageData)
{
	return hkx((CILImage*)self, Writer, 1061u, pImageData);
}

internal static unsafe EImageType hnn(CPNGImage* self)
{
	return EImageType.IT_PNG;
}

internal static unsafe byte hnq(CPNGImage* self, IReader* Reader, CImageData** pImageData)
{
	return hkw((CILImage*)self, Reader, 1066u, pImageData);
}

internal static unsafe byte hnr(CPNGImage* self, IWriter* Writer, CImageData* pImageData)
{
	return hkx((CILImage*)self, Writer, 1066u, pImageData);
}

internal static unsafe EImageType hns(CPSDImage* self)
{
	return EImageType.IT_PSD;
}

internal static unsafe byte hnv(CPSDImage* self, IReader* Reader, CImageData** pImageData)
{
	return hkw((CILImage*)self, Reader, 1081u, pImageData);
}

internal static unsafe byte hnw(CPSDImage* self, IWriter* Writer, CImageData* pImageData)
{
	return hkx((CILImage*)self, Writer, 1081u, pImageData);
}

internal static unsafe EImageType hnx(CPSPImage* self)
{
	return EImageType.IT_PSP;
}

internal static unsafe byte hoa(CPSPImage* self, IReader* Reader, CImageData** pImageData)
{
	return hkw((CILImage*)self, Reader, 1083u, pImageData);
}

internal static unsafe byte hob(CPSPImage* self, IWriter* Writer, CImageData* pImageData)
{
	return hkx((CILImage*)self, Writer, 1083u, pImageData);
}

internal static unsafe EImageType hoc(CSPRImage* self)
{
	return EImageType.IT_SPR;
}

internal static unsafe EImageType hoh(CTGAImage* self)
{
	return EImageType.IT_TGA;
}

internal static unsafe byte hok(CTGAImage* self, IReader* Reader, CImageData** pImageData)
{
	return hkw((CILImage*)self, Reader, 1069u, pImageData);
}

internal static unsafe byte hol(CTGAImage* self, IWriter* Writer, CImageData* pImageData)
{
	return hkx((CILImage*)self, Writer, 1069u, pImageData);
}

/// <summary>
/// Copies all four channels from Color and returns self.
/// </summary>
internal static unsafe CColor4* hcp(CColor4* self, CColor4* Color)
{
	self->r = Color->r;
	self->g = Color->g;
	self->b = Color->b;
	self->a = Color->a;
	return self;
}

/// <summary>
/// Builds a string from a zero-terminated buffer. With bStatic set, the buffer is borrowed: the
/// length is counted, the capacity is set to -1 so hhz never frees it, and the pointer is kept.
/// Otherwise the text is copied into a new buffer of length plus one bytes, so capacity equals
/// length.
/// </summary>
internal static unsafe CString* hay(CString* self, sbyte* lpString, byte bStatic)
{
	if (bStatic != 0)
	{
		sbyte* end = lpString;
		// The first byte is checked before the do-while runs, so an input whose first byte is the
		// terminator gives length 0.
		if (*lpString != 0)
		{
			do
			{
				end++;
			}
			while (*end != 0);
		}
		self->iLength = (int)(end - lpString);
		self->iCapacity = -1;
		self->lpString = lpString;
	}
	else
	{
		sbyte* end = lpString;
		if (*lpString != 0)
		{
			do
			{
				end++;
			}
			while (*end != 0);
		}
		uint length = (uint)(end - lpString);
		self->iLength = (int)length;
		self->iCapacity = (int)length;
		void* buffer = qem(length + 1u);
		self->lpString = (sbyte*)buffer;
		strcpy_s((sbyte*)buffer, (uint)(self->iCapacity + 1), lpString);
	}
	return self;
}

internal static unsafe sbyte* hom(CString* self)
{
	return self->lpString;
}

/// <summary>
/// Returns 1 when atoi reads a nonzero integer from the text; "12" gives 1, while "0" and "abc"
/// give 0.
/// </summary>
internal static unsafe byte hon(CString* self)
{
	byte result = (byte)((atoi(self->lpString) == 0) ? 0 : 1);
	return result;
}

/// <summary>
/// Tests whether self starts with String, comparing over String's length only. A String longer than
/// self returns 0, and an empty String always matches.
/// </summary>
internal static unsafe byte hor(CString* self, CString* String, byte bCaseInsensitive)
{
	int iLength = String->iLength;
	if (self->iLength < iLength)
	{
		return 0;
	}
	if (bCaseInsensitive == 0)
	{
		byte result = (byte)((strncmp(self->lpString, String->lpString, (uint)iLength) == 0) ? 1 : 0);
		return result;
	}
	byte result2 = (byte)((_strnicmp(self->lpString, String->lpString, (uint)iLength) == 0) ? 1 : 0);
	return result2;
}

/// <summary>
/// Tests whether self ends with String by comparing from the offset self length minus String
/// length. For "file.png" and ".png", the comparison starts at index 4.
/// </summary>
internal static unsafe byte hos(CString* self, CString* String, byte bCaseInsensitive)
{
	int iLength = self->iLength;
	int iLength2 = String->iLength;
	if (iLength < iLength2)
	{
		return 0;
	}
	if (bCaseInsensitive == 0)
	{
		byte result = (byte)((strncmp(self->lpString - iLength2 + iLength, String->lpString, (uint)iLength2) == 0) ? 1 : 0);
		return result;
	}
	byte result2 = (byte)((_strnicmp(self->lpString - iLength2 + iLength, String->lpString, (uint)iLength2) == 0) ? 1 : 0);
	return result2;
}

/// <summary>
/// Same append as hia, but returns self so appends can be chained.
/// </summary>
internal static unsafe CString* hou(CString* self, CString* String)
{
	int iLength = String->iLength;
	if (iLength != 0)
	{
		hiz(self, iLength + self->iLength);
		strcat_s(self->lpString, (uint)(self->iCapacity + 1), String->lpString);
	}
	return self;
}

internal static unsafe uint how(CTexture* self)
{
	return (uint)self->iReferences;
}

internal static unsafe void hox(CAnimatedTextureProxy* self, uint uiFrame)
{
	self->uiCurrentFrame = uiFrame;
}

internal static unsafe void hoy(CAnimatedTextureProxy* self, float fFPS)
{
	self->fFPS = fFPS;
}

internal static unsafe void hoz(CTextureScrollProxy* self, float fTransformRate)
{
	self->fTransformRate = fTransformRate;
}

internal static unsafe void hpa(CTextureScrollProxy* self, float fTransformAngle)
{
	self->fTransformAngle = fTransformAngle;
}

internal static unsafe void hpb(CMaterial* self, byte bSpecial)
{
	self->bSpecial = bSpecial;
}

internal static unsafe void hpc(CMaterial* self, CColor4* Color)
{
	self->Color = *Color;
}

internal static unsafe void hpd(CMaterial* self, CTexture* pTexture1)
{
	self->pTexture1 = pTexture1;
}

internal static unsafe void hpe(CMaterial* self, byte bAlphaAdd)
{
	self->bAlphaAdd = bAlphaAdd;
}

internal static unsafe void hpf(CMaterial* self, byte bAlphaBlend)
{
	self->bAlphaBlend = bAlphaBlend;
}

internal static unsafe void hpg(CMaterial* self, byte bAlphaTest)
{
	self->bAlphaTest = bAlphaTest;
}

internal static unsafe void hph(CMaterial* self, byte bNoCull)
{
	self->bNoCull = bNoCull;
}

internal static unsafe void hpi(CMaterial* self, byte bNoFog)
{
	self->bNoFog = bNoFog;
}

/// <summary>
/// Returns the address of the path collection field itself, so changes made through it act on this
/// file system.
/// </summary>
internal static unsafe wo* hpj(CFileSystem* self)
{
	return &self->zoPathCollection;
}

internal static unsafe EImageType hpn(CVMTImage* self)
{
	return EImageType.IT_VMT;
}

/// <summary>
/// Reads through the four-argument hpw overload, passing 0 as its third argument.
/// </summary>
internal static unsafe byte hpw(CVMTImage* self, IReader* Reader, CImageData** pImageData)
{
	return hpw(self, Reader, 0u, pImageData);
}

/// <summary>
/// Returns element uiIndex of the path collection's vector. An empty vector, or an index at or past
/// the element count, calls _invalid_parameter_noinfo before the pointer arithmetic.
/// </summary>
internal static unsafe CString* hpy(wo* self, uint uiIndex)
{
	CString* first = self->Vector._Myfirst;
	if (first == null || uiIndex >= (uint)(int)(self->Vector._Mylast - first))
	{
		_invalid_parameter_noinfo();
	}
	return first + uiIndex;
}

/// <summary>
/// The element count is the distance between the last and first pointers; a null first pointer
/// gives 0.
/// </summary>
internal static unsafe uint hpz(yi* self)
{
	CString* first = self->_Myfirst;
	if (first == null)
	{
		return 0u;
	}
	return (uint)(int)(self->_Mylast - first);
}

/// <summary>
/// Applies the same bounds check as hpy directly to the vector.
/// </summary>
internal static unsafe CString* hqa(yi* self, uint _Pos)
{
	CString* first = self->_Myfirst;
	if (first == null || _Pos >= (uint)(int)(self->_Mylast - first))
	{
		_invalid_parameter_noinfo();
	}
	return first + _Pos;
}

internal static unsafe EImageType hqb(CVTFImage* self)
{
	return EImageType.IT_VTF;
}

/// <summary>
/// Reads through the four-argument hqs overload, passing 0 as its third argument.
/// </summary>
internal static unsafe byte hqs(CVTFImage* self, IReader* Reader, CImageData** pImageData)
{
	return hqs(self, Reader, 0u, pImageData);
}

internal static unsafe EImageType hqu(CWALImage* self)
{
	return EImageType.IT_WAL;
}

/// <summary>
/// Assigns from a raw zero-terminated string through the hhz overload that takes sbyte*, returning
/// self for chaining.
/// </summary>
internal static unsafe CString* hhy(CString* self, sbyte* lpString)
{
	hhz(self, lpString);
	return self;
}

}

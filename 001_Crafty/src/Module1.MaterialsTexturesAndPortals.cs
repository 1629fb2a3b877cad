/*
 * These are low-level helpers over raw memory. They cover bulk copy and fill routines for arrays
 * of CTexture and CMaterial pointers, portal construction and teardown, a linked list of portal
 * pointers with checked iterators, and an array of 16-byte points. The list, iterator, portal and
 * point structures are read and written at fixed byte offsets, so constructors, accessors and
 * iterators must agree on them. For example, a list keeps its node pointer at offset 4 and its
 * count at offset 8, and an iterator keeps its container at 0 and its node at 4. The wrapper types
 * embed the inner list or vector at offset 4, so wrapper reads at offsets 8 and 12 land on the
 * same fields the inner helpers read at 4 and 8. Bad indexes and mismatched iterators are routed
 * to _invalid_parameter_noinfo.
 */
using System.Runtime.InteropServices;

internal partial class Module1
{
	/// <summary>
	/// Copies the pointers in [_First, _Last) to _Dest as one block and returns _Dest advanced by
	/// the element count, which is just past the last written slot. The three tag arguments are
	/// never read, and _First must not lie after _Last.
	/// </summary>
	internal static unsafe Crafty.Types.CTexture** CopyTextures(Crafty.Types.CTexture** _First, Crafty.Types.CTexture** _Last, Crafty.Types.CTexture** _Dest, std.random_access_iterator_tag iteratorCategory, std._Scalar_ptr_iterator_tag pointerCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		int count = (int)(_Last - _First);
		// The byte size is the element count times the pointer size, so 3 entries in a 64-bit
		// process give 24 bytes. The same figure is passed as both the destination size and the
		// copy length.
		int byteCount = count * sizeof(Crafty.Types.CTexture*);
		// The result is computed before the copy and returned even for an empty range, where it
		// equals _Dest.
		Crafty.Types.CTexture** result = _Dest + count;
		// An empty range makes no memmove_s call at all.
		if (count > 0)
		{
			memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
		}
		return result;
	}

	/// <summary>
	/// Returns the pointer held in the iterator slot unchanged.
	/// </summary>
	internal static unsafe Crafty.Types.CMaterial** GetMaterialIteratorBase(Crafty.Types.CMaterial*** _It)
	{
		return *_It;
	}

	/// <summary>
	/// Hands back the category pointer it was given; the two iterator arguments are not read.
	/// </summary>
	internal static unsafe std.random_access_iterator_tag* GetMaterialRangeCategory(std.random_access_iterator_tag* iteratorCategory, Crafty.Types.CMaterial*** first, Crafty.Types.CMaterial*** second)
	{
		return iteratorCategory;
	}

	/// <summary>
	/// Returns a default tag value without reading either argument.
	/// </summary>
	internal static unsafe std._Scalar_ptr_iterator_tag GetMaterialPointerCategory(Crafty.Types.CMaterial*** first, Crafty.Types.CMaterial*** second)
	{
		return default(std._Scalar_ptr_iterator_tag);
	}

	/// <summary>
	/// Same block copy as CopyTextures, applied to material pointers.
	/// </summary>
	internal static unsafe Crafty.Types.CMaterial** CopyMaterials(Crafty.Types.CMaterial** _First, Crafty.Types.CMaterial** _Last, Crafty.Types.CMaterial** _Dest, std.random_access_iterator_tag iteratorCategory, std._Scalar_ptr_iterator_tag pointerCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		int count = (int)(_Last - _First);
		int byteCount = count * sizeof(Crafty.Types.CMaterial*);
		Crafty.Types.CMaterial** result = _Dest + count;
		if (count > 0)
		{
			memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
		}
		return result;
	}

	/// <summary>
	/// Does nothing: neither the range nor the textures its pointers refer to are changed or
	/// released.
	/// </summary>
	internal static unsafe void DestroyTextureRange(Crafty.Types.CTexture** _First, Crafty.Types.CTexture** _Last, std.oy* _Al, std._Scalar_ptr_iterator_tag pointerCategory)
	{
	}

	/// <summary>
	/// Writes the pointer read through _Val into _Count consecutive slots from _First. A count of 0
	/// writes nothing, and the allocator and tags are unused.
	/// </summary>
	internal static unsafe void UninitializedFillTextures(Crafty.Types.CTexture** _First, uint _Count, Crafty.Types.CTexture** _Val, std.oy* allocator, std._Scalar_ptr_iterator_tag pointerCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		Crafty.Types.CTexture** current = _First;
		uint remaining = _Count;
		// The loop is bounded by the count rather than an end pointer, so the caller must supply
		// at least _Count writable slots. *_Val is re-read on every pass.
		while (remaining > 0u)
		{
			*current = *_Val;
			remaining = remaining - 1u;
			current = current + 1;
		}
	}

	/// <summary>
	/// Does nothing, like DestroyTextureRange, for material pointers.
	/// </summary>
	internal static unsafe void DestroyMaterialRange(Crafty.Types.CMaterial** _First, Crafty.Types.CMaterial** _Last, std.pc* _Al, std._Scalar_ptr_iterator_tag pointerCategory)
	{
	}

	/// <summary>
	/// Material counterpart of UninitializedFillTextures, with the same count-bounded loop.
	/// </summary>
	internal static unsafe void UninitializedFillMaterials(Crafty.Types.CMaterial** _First, uint _Count, Crafty.Types.CMaterial** _Val, std.pc* allocator, std._Scalar_ptr_iterator_tag pointerCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		Crafty.Types.CMaterial** current = _First;
		uint remaining = _Count;
		while (remaining > 0u)
		{
			*current = *_Val;
			remaining = remaining - 1u;
			current = current + 1;
		}
	}

	/// <summary>
	/// Same single-block copy as CopyTextures, returning the end of the written destination range.
	/// The allocator is not used.
	/// </summary>
	internal static unsafe Crafty.Types.CTexture** UninitializedMoveTextures(Crafty.Types.CTexture** _First, Crafty.Types.CTexture** _Last, Crafty.Types.CTexture** _Dest, std.oy* _Al)
	{
		// The pointer difference goes through int before becoming uint, so the range must fit in
		// an int element count.
		uint count = (uint)(int)(_Last - _First);
		int byteCount = (int)count * sizeof(Crafty.Types.CTexture*);
		Crafty.Types.CTexture** result = _Dest + (int)count;
		if (count > 0u)
		{
			memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
		}
		return result;
	}

	/// <summary>
	/// Assigns *_Val to every slot from _First up to _Last, advancing _First itself. Equal pointers
	/// write nothing, and _Last must be reachable by stepping forward from _First.
	/// </summary>
	internal static unsafe void FillTextures(Crafty.Types.CTexture** _First, Crafty.Types.CTexture** _Last, Crafty.Types.CTexture** _Val)
	{
		while (_First != _Last)
		{
			*_First = *_Val;
			_First = _First + 1;
		}
	}

	/// <summary>
	/// Returns a default tag without reading the iterator.
	/// </summary>
	internal static unsafe std._Undefined_move_tag GetTextureMoveCategory(Crafty.Types.CTexture*** iterator)
	{
		return default(std._Undefined_move_tag);
	}

	/// <summary>
	/// Here _Dest marks the end of the destination, not its start. The routine returns the start of
	/// the written range.
	/// </summary>
	internal static unsafe Crafty.Types.CTexture** MoveTexturesBackward(Crafty.Types.CTexture** _First, Crafty.Types.CTexture** _Last, Crafty.Types.CTexture** _Dest, std.random_access_iterator_tag _First_dest_cat, std._Undefined_move_tag moveCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		int count = (int)(_Last - _First);
		int byteCount = count * sizeof(Crafty.Types.CTexture*);
		// With a count of 2 and _Dest at slot 5, the block lands in slots 3 and 4, and slot 3 is
		// returned.
		Crafty.Types.CTexture** destinationStart = _Dest - count;
		if (count > 0)
		{
			// One memmove_s call replaces a back-to-front element loop. memmove copies overlapping
			// ranges correctly, so shifting entries toward higher addresses within one array keeps
			// their order.
			memmove_s(destinationStart, (uint)byteCount, _First, (uint)byteCount);
		}
		return destinationStart;
	}

	/// <summary>
	/// Material counterpart of the four-argument UninitializedMoveTextures.
	/// </summary>
	internal static unsafe Crafty.Types.CMaterial** UninitializedMoveMaterials(Crafty.Types.CMaterial** _First, Crafty.Types.CMaterial** _Last, Crafty.Types.CMaterial** _Dest, std.pc* _Al)
	{
		uint count = (uint)(int)(_Last - _First);
		int byteCount = (int)count * sizeof(Crafty.Types.CMaterial*);
		Crafty.Types.CMaterial** result = _Dest + (int)count;
		if (count > 0u)
		{
			memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
		}
		return result;
	}

	/// <summary>
	/// Material counterpart of FillTextures, bounded by _Last.
	/// </summary>
	internal static unsafe void FillMaterials(Crafty.Types.CMaterial** _First, Crafty.Types.CMaterial** _Last, Crafty.Types.CMaterial** _Val)
	{
		while (_First != _Last)
		{
			*_First = *_Val;
			_First = _First + 1;
		}
	}

	/// <summary>
	/// Returns a default tag without reading the iterator.
	/// </summary>
	internal static unsafe std._Undefined_move_tag GetMaterialMoveCategory(Crafty.Types.CMaterial*** iterator)
	{
		return default(std._Undefined_move_tag);
	}

	/// <summary>
	/// Material counterpart of MoveTexturesBackward: it writes the block ending at _Dest and
	/// returns its start.
	/// </summary>
	internal static unsafe Crafty.Types.CMaterial** MoveMaterialsBackward(Crafty.Types.CMaterial** _First, Crafty.Types.CMaterial** _Last, Crafty.Types.CMaterial** _Dest, std.random_access_iterator_tag _First_dest_cat, std._Undefined_move_tag moveCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		int count = (int)(_Last - _First);
		int byteCount = count * sizeof(Crafty.Types.CMaterial*);
		Crafty.Types.CMaterial** destinationStart = _Dest - count;
		if (count > 0)
		{
			memmove_s(destinationStart, (uint)byteCount, _First, (uint)byteCount);
		}
		return destinationStart;
	}

	/// <summary>
	/// Returns the pointer stored in the iterator slot; the tag is not read.
	/// </summary>
	internal static unsafe Crafty.Types.CTexture** GetCheckedTextureBase(Crafty.Types.CTexture*** _It, std._Unchanged_checked_iterator_base_type_tag baseTypeCategory)
	{
		return *_It;
	}

	/// <summary>
	/// Material counterpart of GetCheckedTextureBase.
	/// </summary>
	internal static unsafe Crafty.Types.CMaterial** GetCheckedMaterialBase(Crafty.Types.CMaterial*** _It, std._Unchanged_checked_iterator_base_type_tag baseTypeCategory)
	{
		return *_It;
	}

	/// <summary>
	/// Count-bounded fill with the same loop as UninitializedFillTextures, minus the allocator.
	/// </summary>
	internal static unsafe void FillTexturesCount(Crafty.Types.CTexture** _First, uint _Count, Crafty.Types.CTexture** _Val)
	{
		Crafty.Types.CTexture** current = _First;
		uint remaining = _Count;
		while (remaining > 0u)
		{
			*current = *_Val;
			remaining = remaining - 1u;
			current = current + 1;
		}
	}

	/// <summary>
	/// Count-bounded material fill; writes nothing when _Count is 0.
	/// </summary>
	internal static unsafe void FillMaterialsCount(Crafty.Types.CMaterial** _First, uint _Count, Crafty.Types.CMaterial** _Val)
	{
		Crafty.Types.CMaterial** current = _First;
		uint remaining = _Count;
		while (remaining > 0u)
		{
			*current = *_Val;
			remaining = remaining - 1u;
			current = current + 1;
		}
	}

	/// <summary>
	/// Behaves exactly like the four-argument overload; the extra tags only distinguish the
	/// signature.
	/// </summary>
	internal static unsafe Crafty.Types.CTexture** UninitializedMoveTextures(Crafty.Types.CTexture** _First, Crafty.Types.CTexture** _Last, Crafty.Types.CTexture** _Dest, std.oy* _Al, std._Undefined_move_tag moveCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		uint count = (uint)(int)(_Last - _First);
		int byteCount = (int)count * sizeof(Crafty.Types.CTexture*);
		Crafty.Types.CTexture** result = _Dest + (int)count;
		if (count > 0u)
		{
			memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
		}
		return result;
	}

	/// <summary>
	/// Same body as MoveTexturesBackward: one block copy into the range ending at _Dest, returning
	/// that range's start.
	/// </summary>
	internal static unsafe Crafty.Types.CTexture** CopyTexturesBackward(Crafty.Types.CTexture** _First, Crafty.Types.CTexture** _Last, Crafty.Types.CTexture** _Dest, std.random_access_iterator_tag iteratorCategory, std._Scalar_ptr_iterator_tag pointerCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		int count = (int)(_Last - _First);
		int byteCount = count * sizeof(Crafty.Types.CTexture*);
		Crafty.Types.CTexture** destinationStart = _Dest - count;
		if (count > 0)
		{
			memmove_s(destinationStart, (uint)byteCount, _First, (uint)byteCount);
		}
		return destinationStart;
	}

	/// <summary>
	/// Six-argument material overload, identical in effect to the four-argument one.
	/// </summary>
	internal static unsafe Crafty.Types.CMaterial** UninitializedMoveMaterials(Crafty.Types.CMaterial** _First, Crafty.Types.CMaterial** _Last, Crafty.Types.CMaterial** _Dest, std.pc* _Al, std._Undefined_move_tag moveCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		uint count = (uint)(int)(_Last - _First);
		int byteCount = (int)count * sizeof(Crafty.Types.CMaterial*);
		Crafty.Types.CMaterial** result = _Dest + (int)count;
		if (count > 0u)
		{
			memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
		}
		return result;
	}

	/// <summary>
	/// Material counterpart of CopyTexturesBackward.
	/// </summary>
	internal static unsafe Crafty.Types.CMaterial** CopyMaterialsBackward(Crafty.Types.CMaterial** _First, Crafty.Types.CMaterial** _Last, Crafty.Types.CMaterial** _Dest, std.random_access_iterator_tag iteratorCategory, std._Scalar_ptr_iterator_tag pointerCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		int count = (int)(_Last - _First);
		int byteCount = count * sizeof(Crafty.Types.CMaterial*);
		Crafty.Types.CMaterial** destinationStart = _Dest - count;
		if (count > 0)
		{
			memmove_s(destinationStart, (uint)byteCount, _First, (uint)byteCount);
		}
		return destinationStart;
	}

	/// <summary>
	/// Passes the given category pointer straight back.
	/// </summary>
	internal static unsafe std.random_access_iterator_tag* GetTextureIteratorCategory(std.random_access_iterator_tag* iteratorCategory, Crafty.Types.CTexture*** iterator)
	{
		return iteratorCategory;
	}

	/// <summary>
	/// Count-bounded fill; the category and range tags are ignored.
	/// </summary>
	internal static unsafe void FillTexturesCount(Crafty.Types.CTexture** _First, uint _Count, Crafty.Types.CTexture** _Val, std.random_access_iterator_tag iteratorCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		Crafty.Types.CTexture** current = _First;
		uint remaining = _Count;
		while (remaining > 0u)
		{
			*current = *_Val;
			remaining = remaining - 1u;
			current = current + 1;
		}
	}

	/// <summary>
	/// Passes the given category pointer straight back.
	/// </summary>
	internal static unsafe std.random_access_iterator_tag* GetMaterialIteratorCategory(std.random_access_iterator_tag* iteratorCategory, Crafty.Types.CMaterial*** iterator)
	{
		return iteratorCategory;
	}

	/// <summary>
	/// Count-bounded material fill; the tags are ignored.
	/// </summary>
	internal static unsafe void FillMaterialsCount(Crafty.Types.CMaterial** _First, uint _Count, Crafty.Types.CMaterial** _Val, std.random_access_iterator_tag iteratorCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		Crafty.Types.CMaterial** current = _First;
		uint remaining = _Count;
		while (remaining > 0u)
		{
			*current = *_Val;
			remaining = remaining - 1u;
			current = current + 1;
		}
	}

	/// <summary>
	/// Block copy identical to UninitializedMoveTextures; the allocator is ignored.
	/// </summary>
	internal static unsafe Crafty.Types.CTexture** UninitializedCopyTextures(Crafty.Types.CTexture** _First, Crafty.Types.CTexture** _Last, Crafty.Types.CTexture** _Dest, std.oy* _Al)
	{
		uint count = (uint)(int)(_Last - _First);
		int byteCount = (int)count * sizeof(Crafty.Types.CTexture*);
		Crafty.Types.CTexture** result = _Dest + (int)count;
		if (count > 0u)
		{
			memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
		}
		return result;
	}

	/// <summary>
	/// Material counterpart of UninitializedCopyTextures.
	/// </summary>
	internal static unsafe Crafty.Types.CMaterial** UninitializedCopyMaterials(Crafty.Types.CMaterial** _First, Crafty.Types.CMaterial** _Last, Crafty.Types.CMaterial** _Dest, std.pc* _Al)
	{
		uint count = (uint)(int)(_Last - _First);
		int byteCount = (int)count * sizeof(Crafty.Types.CMaterial*);
		Crafty.Types.CMaterial** result = _Dest + (int)count;
		if (count > 0u)
		{
			memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
		}
		return result;
	}

	/// <summary>
	/// Steps the _First and _Count parameters directly instead of local copies; the result matches
	/// the other count-based fills.
	/// </summary>
	internal static unsafe void FillTexturesCount(Crafty.Types.CTexture** _First, uint _Count, Crafty.Types.CTexture** _Val, std._Range_checked_iterator_tag rangeChecked)
	{
		while (_Count > 0u)
		{
			*_First = *_Val;
			_Count = _Count - 1u;
			_First = _First + 1;
		}
	}

	/// <summary>
	/// Material counterpart of the two-tag-free FillTexturesCount.
	/// </summary>
	internal static unsafe void FillMaterialsCount(Crafty.Types.CMaterial** _First, uint _Count, Crafty.Types.CMaterial** _Val, std._Range_checked_iterator_tag rangeChecked)
	{
		while (_Count > 0u)
		{
			*_First = *_Val;
			_Count = _Count - 1u;
			_First = _First + 1;
		}
	}

	/// <summary>
	/// Six-argument overload with the same single-block copy and return value.
	/// </summary>
	internal static unsafe Crafty.Types.CTexture** UninitializedCopyTextures(Crafty.Types.CTexture** _First, Crafty.Types.CTexture** _Last, Crafty.Types.CTexture** _Dest, std.oy* allocator, std._Scalar_ptr_iterator_tag pointerCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		uint count = (uint)(int)(_Last - _First);
		int byteCount = (int)count * sizeof(Crafty.Types.CTexture*);
		Crafty.Types.CTexture** result = _Dest + (int)count;
		if (count > 0u)
		{
			memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
		}
		return result;
	}

	/// <summary>
	/// Six-argument material overload, same copy and return value.
	/// </summary>
	internal static unsafe Crafty.Types.CMaterial** UninitializedCopyMaterials(Crafty.Types.CMaterial** _First, Crafty.Types.CMaterial** _Last, Crafty.Types.CMaterial** _Dest, std.pc* allocator, std._Scalar_ptr_iterator_tag pointerCategory, std._Range_checked_iterator_tag rangeChecked)
	{
		uint count = (uint)(int)(_Last - _First);
		int byteCount = (int)count * sizeof(Crafty.Types.CMaterial*);
		Crafty.Types.CMaterial** result = _Dest + (int)count;
		if (count > 0u)
		{
			memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
		}
		return result;
	}

	/// <summary>
	/// Returns 1 when the 32-bit integer at byte offset 16 of the object is nonzero, and 0
	/// otherwise.
	/// </summary>
	internal static unsafe byte PrimitiveObjectIsValid(Crafty.Objects.CPrimitiveObject* primitiveObject)
	{
		if (*(int*)((byte*)primitiveObject + 16) == 0)
		{
			return 0;
		}
		return 1;
	}

	/// <summary>
	/// Always reports PRT without reading info.
	/// </summary>
	internal static unsafe Crafty.Objects.EObjectType PRTObjectInfoGetType(Crafty.Objects.CPRTObject.CPRTObjectInfo* info)
	{
		return Crafty.Objects.EObjectType.PRT;
	}

	/// <summary>
	/// The four flag queries return the fixed values 1, 1, 0 and 1 in order without reading info.
	/// The PTS queries below return the same pattern.
	/// </summary>
	internal static unsafe byte PRTObjectInfoFlag1(Crafty.Objects.CPRTObject.CPRTObjectInfo* info)
	{
		return 1;
	}

	internal static unsafe byte PRTObjectInfoFlag2(Crafty.Objects.CPRTObject.CPRTObjectInfo* info)
	{
		return 1;
	}

	internal static unsafe byte PRTObjectInfoFlag3(Crafty.Objects.CPRTObject.CPRTObjectInfo* info)
	{
		return 0;
	}

	internal static unsafe byte PRTObjectInfoFlag4(Crafty.Objects.CPRTObject.CPRTObjectInfo* info)
	{
		return 1;
	}

	/// <summary>
	/// Always reports PRT without reading the object.
	/// </summary>
	internal static unsafe Crafty.Objects.EObjectType PRTObjectGetType(Crafty.Objects.CPRTObject* prtObject)
	{
		return Crafty.Objects.EObjectType.PRT;
	}

	/// <summary>
	/// Writes the vertex count at offset 8 and the first two entries of lpLeaves at offsets 0 and
	/// 4. It then stores a vertex buffer pointer at offset 12, so lpLeaves must hold at least two
	/// values.
	/// </summary>
	internal static unsafe Crafty.Objects.CPRTObject.CPortal* PortalConstruct(Crafty.Objects.CPRTObject.CPortal* portal, uint uiVertexCount, uint* lpLeaves)
	{
		*(uint*)((byte*)portal + 8) = uiVertexCount;
		*(uint*)portal = *lpLeaves;
		*(uint*)((byte*)portal + 4) = lpLeaves[1];
		uint byteCount;
		// 357913941 is the largest count whose 12-byte total fits in a uint, since 357913941 × 12
		// = 4294967292. Larger counts would wrap, so the request saturates to uint.MaxValue. For
		// example, 4 vertices give 48 bytes.
		if (uiVertexCount <= 357913941u)
		{
			byteCount = uiVertexCount * 12u;
		}
		else
		{
			byteCount = uint.MaxValue;
		}
		// The pointer returned by qem is stored at offset 12, where the destroy routines read it
		// back. No vertex values are written here.
		Crafty.Types.CVector3* vertices = (Crafty.Types.CVector3*)qem(byteCount);
		*(Crafty.Types.CVector3**)((byte*)portal + 12) = vertices;
		return portal;
	}

	/// <summary>
	/// Passes only the offset-12 vertex pointer to qel. The portal block itself is not handed to
	/// delete.
	/// </summary>
	internal static unsafe void PortalDestroy(Crafty.Objects.CPRTObject.CPortal* portal)
	{
		qel(*(void**)((byte*)portal + 12));
	}

	/// <summary>
	/// Returns 1 when the integer at byte offset 16, no, at byte offset 12 of the object is
	/// nonzero, and 0 otherwise.
	/// </summary>
	internal static unsafe byte PRTObjectHasPortals(Crafty.Objects.CPRTObject* prtObject)
	{
		if (*(int*)((byte*)prtObject + 12) == 0)
		{
			return 0;
		}
		return 1;
	}

	/// <summary>
	/// Passes the vertex pointer to qel first, then handles the portal block according to flags.
	/// </summary>
	internal static unsafe void* PortalDeletingDestructor(Crafty.Objects.CPRTObject.CPortal* portal, uint flags)
	{
		qel(*(void**)((byte*)portal + 12));
		// Only bit 0 is tested: flags 1 or 3 also pass the portal to delete, while 0 or 2 leave
		// its memory with the caller. The pointer is returned in both cases and must not be
		// dereferenced after deletion.
		if ((flags & 1u) != 0u)
		{
			delete(portal);
		}
		return portal;
	}

	/// <summary>
	/// Returns the list unchanged without writing any field.
	/// </summary>
	internal static unsafe Crafty.Collections.bug* PortalListConstruct(Crafty.Collections.bug* list)
	{
		return list;
	}

	/// <summary>
	/// Offset 12 is the size field of the list embedded at offset 4, since that list keeps its size
	/// at its own offset 8. The method returns 1 when that size is zero.
	/// </summary>
	internal static unsafe byte PortalListIsEmpty(Crafty.Collections.buf* list)
	{
		return (byte)(*(int*)((byte*)list + 12) == 0 ? 1 : 0);
	}

	/// <summary>
	/// Reads the same embedded size field as PortalListIsEmpty.
	/// </summary>
	internal static unsafe uint PortalListCount(Crafty.Collections.buf* list)
	{
		return *(uint*)((byte*)list + 12);
	}

	/// <summary>
	/// Builds an end iterator over the list embedded at offset 4, with the same result as calling
	/// PortalStdListEnd on that inner list.
	/// </summary>
	internal static unsafe std.bts.btu* PortalListEnd(Crafty.Collections.buf* list, std.bts.btu* iterator)
	{
		std.bts* items = (std.bts*)((byte*)list + 4);
		*(void**)((byte*)iterator + 4) = *(void**)((byte*)items + 4);
		*(std.bts**)iterator = items;
		return iterator;
	}

	internal static unsafe void PortalListDestroy(Crafty.Collections.bug* list)
	{
	}

	/// <summary>
	/// Stores the result of mlv at offset 4, which is the slot the End routines copy into
	/// iterators, and zeroes the size at offset 8. Offset 0 is not written.
	/// </summary>
	internal static unsafe std.bts* PortalStdListConstruct(std.bts* list)
	{
		*(void**)((byte*)list + 4) = mlv(list);
		*(int*)((byte*)list + 8) = 0;
		return list;
	}

	/// <summary>
	/// Hands the list to mlw; the size field is not touched here.
	/// </summary>
	internal static unsafe void PortalStdListDestroy(std.bts* list)
	{
		mlw(list);
	}

	/// <summary>
	/// Both iterators must share the same non-null list, otherwise _invalid_parameter_noinfo is
	/// called. If that call returns, the node slots at offset 4 are still compared. Returns true
	/// when the nodes differ, marshalled as a one-byte bool.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool PortalIteratorNotEqual(std.bts.btt* iterator, std.bts.btt* _Right)
	{
		std.bts* container = *(std.bts**)iterator;
		if (container == null || container != *(std.bts**)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return *(void**)((byte*)iterator + 4) != *(void**)((byte*)_Right + 4);
	}

	/// <summary>
	/// The end iterator holds the list's offset-4 node pointer and the list itself as its
	/// container. The btt overload below has the same body.
	/// </summary>
	internal static unsafe std.bts.btu* PortalStdListEnd(std.bts* list, std.bts.btu* iterator)
	{
		*(void**)((byte*)iterator + 4) = *(void**)((byte*)list + 4);
		*(std.bts**)iterator = list;
		return iterator;
	}

	internal static unsafe std.bts.btt* PortalStdListEnd(std.bts* list, std.bts.btt* iterator)
	{
		*(void**)((byte*)iterator + 4) = *(void**)((byte*)list + 4);
		*(std.bts**)iterator = list;
		return iterator;
	}

	/// <summary>
	/// Reads the size that PortalStdListConstruct zeroes at offset 8.
	/// </summary>
	internal static unsafe uint PortalStdListSize(std.bts* list)
	{
		return *(uint*)((byte*)list + 8);
	}

	/// <summary>
	/// True exactly when the offset-8 size is zero.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool PortalStdListEmpty(std.bts* list)
	{
		return *(int*)((byte*)list + 8) == 0;
	}

	/// <summary>
	/// Returns its first argument unchanged; the allocator is not read.
	/// </summary>
	internal static unsafe std.bum* PortalListValueConstruct(std.bum* listValue, std.buh* _Al)
	{
		return listValue;
	}

	/// <summary>
	/// Returns the allocator unchanged.
	/// </summary>
	internal static unsafe std.buh* PortalAllocatorConstruct(std.buh* allocator)
	{
		return allocator;
	}

	/// <summary>
	/// Copy form that also returns the allocator unchanged and never reads other.
	/// </summary>
	internal static unsafe std.buh* PortalAllocatorConstruct(std.buh* allocator, std.buh* other)
	{
		return allocator;
	}

	/// <summary>
	/// Same container check as PortalIteratorNotEqual. Returns true when both iterators reference
	/// the same node.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool PortalIteratorEqual(std.bts.btt* iterator, std.bts.btt* _Right)
	{
		std.bts* container = *(std.bts**)iterator;
		if (container == null || container != *(std.bts**)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return *(void**)((byte*)iterator + 4) == *(void**)((byte*)_Right + 4);
	}

	/// <summary>
	/// Nodes keep the next link at offset 0, the previous link at offset 4 and the portal pointer
	/// at offset 8. This returns the address of the next link.
	/// </summary>
	internal static unsafe std.bul._Node** PortalNodeNext(std.bul._Node* _Pnode)
	{
		return (std.bul._Node**)_Pnode;
	}

	/// <summary>
	/// Returns the address of the previous link at offset 4.
	/// </summary>
	internal static unsafe std.bul._Node** PortalNodePrevious(std.bul._Node* _Pnode)
	{
		return (std.bul._Node**)((byte*)_Pnode + 4);
	}

	/// <summary>
	/// Returns the address of the portal pointer stored at offset 8.
	/// </summary>
	internal static unsafe Crafty.Objects.CPRTObject.CPortal** PortalNodeValue(std.bul._Node* _Pnode)
	{
		return (Crafty.Objects.CPRTObject.CPortal**)((byte*)_Pnode + 8);
	}

	/// <summary>
	/// Returns the node base unchanged.
	/// </summary>
	internal static unsafe std.bun* PortalNodeBaseConstruct(std.bun* nodeBase, std.buh* _Al)
	{
		return nodeBase;
	}

	/// <summary>
	/// Passes the node to delete regardless of count; the allocator and count are not read.
	/// </summary>
	internal static unsafe void PortalNodeAllocatorDeallocate(std.buo* allocator, std.bul._Node* _Ptr, uint count)
	{
		delete(_Ptr);
	}

	/// <summary>
	/// Does nothing; the node is not released here.
	/// </summary>
	internal static unsafe void PortalNodeAllocatorDestroy(std.buo* allocator, std.bul._Node* _Ptr)
	{
	}

	/// <summary>
	/// Copies *_Val into *_Ptr, and a null _Ptr makes it a no-op.
	/// </summary>
	internal static unsafe void PortalNodePointerAllocatorConstruct(std.bup* allocator, std.bul._Node** _Ptr, std.bul._Node** _Val)
	{
		if (_Ptr != null)
		{
			*_Ptr = *_Val;
		}
	}

	/// <summary>
	/// Does nothing.
	/// </summary>
	internal static unsafe void PortalNodePointerAllocatorDestroy(std.bup* allocator, std.bul._Node** _Ptr)
	{
	}

	/// <summary>
	/// Clears the container slot and stores the node before validating _Plist, then records the
	/// list as the container.
	/// </summary>
	internal static unsafe std.bts.btu* PortalIteratorConstruct(std.bts.btu* iterator, std.bul._Node* _Pnode, std.bts* _Plist)
	{
		*(std.bts**)iterator = null;
		*(std.bul._Node**)((byte*)iterator + 4) = _Pnode;
		// If _invalid_parameter_noinfo returns, the iterator keeps a null container, and later
		// comparisons on it reach the same check again.
		if (_Plist == null)
		{
			_invalid_parameter_noinfo();
		}
		*(std.bts**)iterator = _Plist;
		return iterator;
	}

	/// <summary>
	/// Same construction for the btt iterator type.
	/// </summary>
	internal static unsafe std.bts.btt* PortalIteratorConstruct(std.bts.btt* iterator, std.bul._Node* _Pnode, std.bts* _Plist)
	{
		*(std.bts**)iterator = null;
		*(std.bul._Node**)((byte*)iterator + 4) = _Pnode;
		if (_Plist == null)
		{
			_invalid_parameter_noinfo();
		}
		*(std.bts**)iterator = _Plist;
		return iterator;
	}

	/// <summary>
	/// Returns the node pointer stored at offset 4.
	/// </summary>
	internal static unsafe std.bul._Node* PortalIteratorNode(std.bts.btt* iterator)
	{
		return *(std.bul._Node**)((byte*)iterator + 4);
	}

	/// <summary>
	/// Nulls the pointer at offset 0 and leaves the rest untouched.
	/// </summary>
	internal static unsafe std.buq* PortalContainerBaseConstruct(std.buq* containerBase)
	{
		*(void**)containerBase = null;
		return containerBase;
	}

	/// <summary>
	/// Returns the object unchanged.
	/// </summary>
	internal static unsafe std.bul* PortalListPointersConstruct(std.bul* listPointers, std.buh* _Al)
	{
		return listPointers;
	}

	/// <summary>
	/// Returns the fixed value 1073741823 whatever the list holds; PortalAllocatorMaxSize returns
	/// the same value.
	/// </summary>
	internal static unsafe uint PortalStdListMaxSize(std.bts* list)
	{
		return 1073741823u;
	}

	/// <summary>
	/// Stores *_Val into *_Ptr unless _Ptr is null.
	/// </summary>
	internal static unsafe void PortalAllocatorConstructValue(std.buh* allocator, Crafty.Objects.CPRTObject.CPortal** _Ptr, Crafty.Objects.CPRTObject.CPortal** _Val)
	{
		if (_Ptr != null)
		{
			*_Ptr = *_Val;
		}
	}

	/// <summary>
	/// Fixed value, independent of the allocator.
	/// </summary>
	internal static unsafe uint PortalAllocatorMaxSize(std.buh* allocator)
	{
		return 1073741823u;
	}

	/// <summary>
	/// Returns its first argument; other is not read.
	/// </summary>
	internal static unsafe std.bup* PortalNodePointerAllocatorCopy(std.bup* allocator, std.buh* other)
	{
		return allocator;
	}

	/// <summary>
	/// Does nothing.
	/// </summary>
	internal static unsafe void DestroyPortalNode(std.bul._Node* _Ptr)
	{
	}

	/// <summary>
	/// Null-guarded pointer copy, the same as PortalNodePointerAllocatorConstruct without the
	/// allocator.
	/// </summary>
	internal static unsafe void ConstructPortalNodePointer(std.bul._Node** _Ptr, std.bul._Node** _Val)
	{
		if (_Ptr != null)
		{
			*_Ptr = *_Val;
		}
	}

	/// <summary>
	/// Does nothing.
	/// </summary>
	internal static unsafe void DestroyPortalNodePointer(std.bul._Node** _Ptr)
	{
	}

	/// <summary>
	/// Returns its first argument; other is not read.
	/// </summary>
	internal static unsafe std.buo* PortalNodeAllocatorCopy(std.buo* allocator, std.buh* other)
	{
		return allocator;
	}

	/// <summary>
	/// Null-guarded copy of a portal pointer.
	/// </summary>
	internal static unsafe void ConstructPortalPointer(Crafty.Objects.CPRTObject.CPortal** _Ptr, Crafty.Objects.CPRTObject.CPortal** _Val)
	{
		if (_Ptr != null)
		{
			*_Ptr = *_Val;
		}
	}

	/// <summary>
	/// Always reports PTS without reading info.
	/// </summary>
	internal static unsafe Crafty.Objects.EObjectType PTSObjectInfoGetType(Crafty.Objects.CPTSObject.CPTSObjectInfo* info)
	{
		return Crafty.Objects.EObjectType.PTS;
	}

	internal static unsafe byte PTSObjectInfoFlag1(Crafty.Objects.CPTSObject.CPTSObjectInfo* info)
	{
		return 1;
	}

	internal static unsafe byte PTSObjectInfoFlag2(Crafty.Objects.CPTSObject.CPTSObjectInfo* info)
	{
		return 1;
	}

	internal static unsafe byte PTSObjectInfoFlag3(Crafty.Objects.CPTSObject.CPTSObjectInfo* info)
	{
		return 0;
	}

	internal static unsafe byte PTSObjectInfoFlag4(Crafty.Objects.CPTSObject.CPTSObjectInfo* info)
	{
		return 1;
	}

	/// <summary>
	/// Always reports PTS without reading the object.
	/// </summary>
	internal static unsafe Crafty.Objects.EObjectType PTSObjectGetType(Crafty.Objects.CPTSObject* ptsObject)
	{
		return Crafty.Objects.EObjectType.PTS;
	}

	/// <summary>
	/// Returns 1 when the integer at byte offset 40 of the object is nonzero, and 0 otherwise.
	/// </summary>
	internal static unsafe byte PTSObjectHasPoints(Crafty.Objects.CPTSObject* ptsObject)
	{
		if (*(int*)((byte*)ptsObject + 40) == 0)
		{
			return 0;
		}
		return 1;
	}

	/// <summary>
	/// Returns the point unchanged; no fields are initialised.
	/// </summary>
	internal static unsafe Crafty.Objects.CPTSObject.CPoint* PointConstruct(Crafty.Objects.CPTSObject.CPoint* point)
	{
		return point;
	}

	/// <summary>
	/// Returns the array unchanged.
	/// </summary>
	internal static unsafe Crafty.Collections.bve* PointArrayConstruct(Crafty.Collections.bve* array)
	{
		return array;
	}

	/// <summary>
	/// The array embeds a vector at offset 4, so offsets 8 and 12 are that vector's first and last
	/// pointers.
	/// </summary>
	internal static unsafe byte PointArrayIsEmpty(Crafty.Collections.bvd* array)
	{
		byte* first = *(byte**)((byte*)array + 8);
		// The byte span shifted right by 4 gives the point count, so a 48-byte span means 3
		// points. A null first pointer also counts as empty.
		if (first == null || (int)(*(byte**)((byte*)array + 12) - first) >> 4 == 0)
		{
			return 1;
		}
		return 0;
	}

	/// <summary>
	/// Returns 0 for a null buffer; otherwise returns the byte span divided by 16.
	/// </summary>
	internal static unsafe uint PointArrayCount(Crafty.Collections.bvd* array)
	{
		byte* first = *(byte**)((byte*)array + 8);
		if (first == null)
		{
			return 0u;
		}
		return (uint)((int)(*(byte**)((byte*)array + 12) - first) >> 4);
	}

	/// <summary>
	/// Passes the embedded vector and the item to mpc.
	/// </summary>
	internal static unsafe void PointArrayAdd(Crafty.Collections.bvd* array, Crafty.Objects.CPTSObject.CPoint* Item)
	{
		mpc((std.bvf*)((byte*)array + 4), Item);
	}

	/// <summary>
	/// Passes the embedded vector to mpe.
	/// </summary>
	internal static unsafe void PointArrayClear(Crafty.Collections.bvd* array)
	{
		mpe((std.bvf*)((byte*)array + 4));
	}

	/// <summary>
	/// Validates uiIndex against the current count; a null buffer fails every index.
	/// </summary>
	internal static unsafe Crafty.Objects.CPTSObject.CPoint* PointArrayGetAt(Crafty.Collections.bvd* array, uint uiIndex)
	{
		byte* first = *(byte**)((byte*)array + 8);
		if (first == null || uiIndex >= (uint)((int)(*(byte**)((byte*)array + 12) - first) >> 4))
		{
			_invalid_parameter_noinfo();
		}
		// The address is first plus 16 bytes per index, so index 2 is 32 bytes in.
		return (Crafty.Objects.CPTSObject.CPoint*)(*(byte**)((byte*)array + 8) + uiIndex * 16u);
	}

	/// <summary>
	/// Same checked lookup as PointArrayGetAt.
	/// </summary>
	internal static unsafe Crafty.Objects.CPTSObject.CPoint* PointArrayGetAtConst(Crafty.Collections.bvd* array, uint uiIndex)
	{
		byte* first = *(byte**)((byte*)array + 8);
		if (first == null || uiIndex >= (uint)((int)(*(byte**)((byte*)array + 12) - first) >> 4))
		{
			_invalid_parameter_noinfo();
		}
		return (Crafty.Objects.CPTSObject.CPoint*)(*(byte**)((byte*)array + 8) + uiIndex * 16u);
	}

	/// <summary>
	/// Returns the first point after two ordering checks on first and last.
	/// </summary>
	internal static unsafe Crafty.Objects.CPTSObject.CPoint* PointArrayFirst(Crafty.Collections.bvd* array)
	{
		Crafty.Objects.CPTSObject.CPoint* first = *(Crafty.Objects.CPTSObject.CPoint**)((byte*)array + 8);
		Crafty.Objects.CPTSObject.CPoint* last = *(Crafty.Objects.CPTSObject.CPoint**)((byte*)array + 12);
		if (!(first <= last))
		{
			_invalid_parameter_noinfo();
		}
		// This check fails exactly when the array is empty, including when both pointers are null.
		if (!(first < last))
		{
			_invalid_parameter_noinfo();
		}
		return first;
	}

	/// <summary>
	/// Same checks and result as PointArrayFirst.
	/// </summary>
	internal static unsafe Crafty.Objects.CPTSObject.CPoint* PointArrayFirstConst(Crafty.Collections.bvd* array)
	{
		Crafty.Objects.CPTSObject.CPoint* first = *(Crafty.Objects.CPTSObject.CPoint**)((byte*)array + 8);
		Crafty.Objects.CPTSObject.CPoint* last = *(Crafty.Objects.CPTSObject.CPoint**)((byte*)array + 12);
		if (!(first <= last))
		{
			_invalid_parameter_noinfo();
		}
		if (!(first < last))
		{
			_invalid_parameter_noinfo();
		}
		return first;
	}

	/// <summary>
	/// Delegates to mpb on the embedded vector.
	/// </summary>
	internal static unsafe Crafty.Objects.CPTSObject.CPoint* PointArrayLast(Crafty.Collections.bvd* array)
	{
		return mpb((std.bvf*)((byte*)array + 4));
	}

	/// <summary>
	/// Delegates to qwq on the embedded vector.
	/// </summary>
	internal static unsafe Crafty.Objects.CPTSObject.CPoint* PointArrayLastConst(Crafty.Collections.bvd* array)
	{
		return qwq((std.bvf*)((byte*)array + 4));
	}

	/// <summary>
	/// Same checked 16-byte-stride lookup as PointArrayGetAt.
	/// </summary>
	internal static unsafe Crafty.Objects.CPTSObject.CPoint* PointArrayItem(Crafty.Collections.bvd* array, uint uiIndex)
	{
		byte* first = *(byte**)((byte*)array + 8);
		if (first == null || uiIndex >= (uint)((int)(*(byte**)((byte*)array + 12) - first) >> 4))
		{
			_invalid_parameter_noinfo();
		}
		return (Crafty.Objects.CPTSObject.CPoint*)(*(byte**)((byte*)array + 8) + uiIndex * 16u);
	}

	/// <summary>
	/// Does nothing.
	/// </summary>
	internal static unsafe void PointArrayDestroy(Crafty.Collections.bve* array)
	{
	}

	/// <summary>
	/// Nulls the three pointer slots at offsets 4, 8 and 12, leaving offset 0 untouched.
	/// </summary>
	internal static unsafe std.bvf* PointVectorConstruct(std.bvf* vector)
	{
		*(void**)((byte*)vector + 4) = null;
		*(void**)((byte*)vector + 8) = null;
		*(void**)((byte*)vector + 12) = null;
		return vector;
	}

	/// <summary>
	/// Passes a non-null buffer to delete and then nulls all three slots. A second call sees a null
	/// first pointer and skips delete.
	/// </summary>
	internal static unsafe void PointVectorTidy(std.bvf* vector)
	{
		void* first = *(void**)((byte*)vector + 4);
		if (first != null)
		{
			delete(first);
		}
		*(void**)((byte*)vector + 4) = null;
		*(void**)((byte*)vector + 8) = null;
		*(void**)((byte*)vector + 12) = null;
	}

	/// <summary>
	/// Clears the iterator's container, checks that first does not lie after last, then records the
	/// vector and its first pointer.
	/// </summary>
	internal static unsafe std.bus* PointVectorBegin(std.bvf* vector, std.bus* iterator)
	{
		Crafty.Objects.CPTSObject.CPoint* first = *(Crafty.Objects.CPTSObject.CPoint**)((byte*)vector + 4);
		*(std.bvf**)iterator = null;
		if (!(first <= *(Crafty.Objects.CPTSObject.CPoint**)((byte*)vector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(std.bvf**)iterator = vector;
		*(Crafty.Objects.CPTSObject.CPoint**)((byte*)iterator + 4) = first;
		return iterator;
	}

	/// <summary>
	/// Mirror of PointVectorBegin that records the last pointer at offset 8 instead.
	/// </summary>
	internal static unsafe std.bus* PointVectorEnd(std.bvf* vector, std.bus* iterator)
	{
		Crafty.Objects.CPTSObject.CPoint* last = *(Crafty.Objects.CPTSObject.CPoint**)((byte*)vector + 8);
		*(std.bvf**)iterator = null;
		if (!(*(Crafty.Objects.CPTSObject.CPoint**)((byte*)vector + 4) <= last))
		{
			_invalid_parameter_noinfo();
		}
		*(std.bvf**)iterator = vector;
		*(Crafty.Objects.CPTSObject.CPoint**)((byte*)iterator + 4) = last;
		return iterator;
	}
}

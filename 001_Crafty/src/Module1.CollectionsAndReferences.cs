/*
 * Native-layout helpers for primitives, textures, configuration objects and the containers behind
 * them, reading and writing fields at fixed byte offsets from self. Patch culling, reference and
 * generator cloning and the type queries sit beside accessors that return interior pointers into
 * configuration objects rather than copies. Every Array method reads a vector embedded at offset 4
 * of self, so its start and end words appear at self+8 and self+12, and counts elements as 4-byte
 * pointers. The vector and list construct, tidy and destruct routines set and clear those same
 * words, leaving them zero so that an emptied container reads as empty to the Array methods.
 */
#pragma warning disable 169, 660, 661, 1591

using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

internal partial class Module1
{
	/// <summary>
	/// Sets the flag byte at self+20, where 1 marks the patch culled. If either word at +48 or +52
	/// is zero, the patch is flagged 1 with no frustum test. Otherwise the Options byte at +31
	/// decides whether hyt is consulted on the bounding box at self+24. Example: words 3 and 2,
	/// option byte 1 and hyt returning 0 give a flag of 1; the same with hyt returning nonzero
	/// gives 0.
	/// </summary>
	internal static unsafe void PatchUpdateCulling(Crafty.Primitives.CPatch* self, Crafty.Engine.COptions* Options, Crafty.Engine.Cameras.CCamera* Camera, Crafty.Engine.CFrustum* Frustum)
	{
		if (*(int*)((nint)self+48)!=0 && *(int*)((nint)self+52)!=0)
		{
			sbyte culled;
			// With the Options byte at +31 clear, the frustum test is skipped and the flag is
			// forced to 0, so on this path the patch is never marked culled.
			if (*(byte*)((nint)Options+31)!=0)
			{
				// Only a zero result from hyt marks the patch culled; any nonzero result keeps the
				// flag at 0.
				int hidden = ((hyt(Frustum, (Crafty.Types.CAlignedBoundingBox*)((nint)self+24)) == 0 ? 1 : 0));
				culled = (sbyte)hidden;
			}
			else
			{
				culled = (sbyte)0;
			}
			*(sbyte*)((nint)self+20) = culled;
		}
		else
		{
			*(sbyte*)((nint)self+20) = (sbyte)1;
		}
	}

	/// <summary>
	/// Passes both CVector3 values stored in BoundingBox, at offsets 0 and 12, to hcc, one at a
	/// time. Each call updates self, so the second call sees the result of the first.
	/// </summary>
	internal static unsafe void BoundingBoxAdd(Crafty.Types.CAlignedBoundingBox* self, Crafty.Types.CAlignedBoundingBox* BoundingBox)
	{
		hcc(self, (Crafty.Types.CVector3*)BoundingBox);
		hcc(self, (Crafty.Types.CVector3*)((nint)BoundingBox+12));
	}

	internal static unsafe Crafty.Primitives.EPrimitiveType PrimitiveCollectionGetType(Crafty.Primitives.CPrimitiveCollection* self)
	{
		return Crafty.Primitives.EPrimitiveType.Collection;
	}

	internal static unsafe Crafty.Collections.anx* CollectionConstruct(Crafty.Collections.anx* self)
	{
		return self;
	}

	/// <summary>
	/// Builds a two-word result: the address of the list embedded at self+4 goes into result+0, and
	/// that list's +4 word goes into result+4. Example: a list at 0x2004 whose +4 word is 0x3000
	/// yields 0x2004 then 0x3000. The caller owns result, which is returned for chaining.
	/// </summary>
	internal static unsafe std.alr.alt* ListEnd(Crafty.Collections.anw* self, std.alr.alt* result)
	{
		std.alr* list = (std.alr*)((nint)self+4);
		*(int*)((nint)result+4) = *(int*)((nint)list+4);
		*(int*)result = (int)list;
		return result;
	}

	internal static unsafe void CollectionDestruct(Crafty.Collections.anx* self)
	{
	}

	/// <summary>
	/// Fills +4 with the value from ocg and clears +8. ListEnd hands out the +4 word, so this must
	/// run before any ListEnd call on the same list.
	/// </summary>
	internal static unsafe std.alr* ListConstruct(std.alr* self)
	{
		*(int*)((nint)self+4) = ocg(self);
		*(int*)((nint)self+8) = 0;
		return self;
	}

	/// <summary>
	/// Tear-down goes entirely through oop; nothing is cleared here.
	/// </summary>
	internal static unsafe void ListDestruct(std.alr* self)
	{
		oop(self);
	}

	/// <summary>
	/// Like the other BaseConstruct and AllocatorConstruct overloads in this class, holds no state
	/// and only returns self, so callers can chain on the result.
	/// </summary>
	internal static unsafe std.cea* BaseConstruct(std.cea* self, std.arq* _Al)
	{
		return self;
	}

	internal static unsafe std.arq* AllocatorConstruct(std.arq* self)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.arq* AllocatorConstruct(std.arq* self, std.arq* other)
	{
		return self;
	}

	internal static unsafe std.ceb* BaseConstruct(std.ceb* self, std.arq* _Al)
	{
		return self;
	}

	internal static unsafe std.aqc* BaseConstruct(std.aqc* self, std.arq* _Al)
	{
		return self;
	}

	internal static unsafe std.arb* AllocatorConstruct(std.arb* self, std.arq* other)
	{
		return self;
	}

	internal static unsafe std.aqd* AllocatorConstruct(std.aqd* self, std.arq* other)
	{
		return self;
	}

	internal static unsafe Crafty.Primitives.EPrimitiveType ReferenceGetType(Crafty.Primitives.CReference* self)
	{
		return Crafty.Primitives.EPrimitiveType.Reference;
	}

	/// <summary>
	/// Matches only EPrimitiveType.Reference; any other value, including Collection or Solid,
	/// yields 0.
	/// </summary>
	internal static unsafe byte ReferenceIsType(Crafty.Primitives.CReference* self, Crafty.Primitives.EPrimitiveType ePrimitiveType)
	{
		byte isType = (byte)((ePrimitiveType==Crafty.Primitives.EPrimitiveType.Reference) ? 1 : 0);
		return isType;
	}

	internal static unsafe Crafty.Types.CAlignedBoundingBox* ReferenceGetBoundingBox(Crafty.Primitives.CReference* self)
	{
		// Returns a pointer into self at +60, not a copy, so it stays valid only while self lives.
		return (Crafty.Types.CAlignedBoundingBox*)((nint)self+60);
	}

	internal static unsafe Crafty.Primitives.CPrimitive* ReferenceClone(Crafty.Primitives.CReference* self)
	{
		Crafty.Primitives.CReference* memory = (Crafty.Primitives.CReference*)@new(84u);
		bool constructed = false;
		Crafty.Primitives.CReference* clone;
		try
		{
			if (memory!=null)
			{
				clone = opa(memory, self);
			}
			else
			{
				clone = null;
			}
			// Reached only when opa returns normally. If opa throws, constructed stays false and
			// the finally block frees the raw block, so a failed copy leaks nothing.
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				delete((void*)memory);
			}
		}
		return (Crafty.Primitives.CPrimitive*)clone;
	}

	/// <summary>
	/// A reference does no per-frame update, culling or drawing of its own here; these three bodies
	/// are empty.
	/// </summary>
	internal static unsafe void ReferenceUpdate(Crafty.Primitives.CReference* self)
	{
	}

	internal static unsafe void ReferenceUpdateCulling(Crafty.Primitives.CReference* self, Crafty.Engine.COptions* Options, Crafty.Engine.Cameras.CCamera* Camera, Crafty.Engine.CFrustum* Frustum)
	{
	}

	internal static unsafe void ReferenceRender(Crafty.Primitives.CReference* self, Crafty.Engine.COptions* Options)
	{
	}

	internal static unsafe Crafty.Primitives.EPrimitiveType SolidGetType(Crafty.Primitives.CSolid* self)
	{
		return Crafty.Primitives.EPrimitiveType.Solid;
	}

	internal static unsafe Crafty.Primitives.Generators.ETextureCoordinateGeneratorType AbsoluteGeneratorGetType(Crafty.Primitives.Generators.CAbsoluteCoordinateGenerator* self)
	{
		return Crafty.Primitives.Generators.ETextureCoordinateGeneratorType.Absolute;
	}

	/// <summary>
	/// Writes nothing to TextureCoordinate, so the caller keeps whatever value it already held
	/// there.
	/// </summary>
	internal static unsafe void AbsoluteGeneratorGenerate(Crafty.Primitives.Generators.CAbsoluteCoordinateGenerator* self, Crafty.Types.CVector3* WorldCoordinate, Crafty.Types.CVector2* TextureCoordinate, Crafty.Types.CTexture* Texture)
	{
	}

	internal static unsafe uint TextureGetWidth(Crafty.Types.CTexture* self)
	{
		// The signed word at +36 is reinterpreted as unsigned. Height is read the same way from
		// +40.
		return (uint)(*(int*)((nint)self+36));
	}

	internal static unsafe uint TextureGetHeight(Crafty.Types.CTexture* self)
	{
		return (uint)(*(int*)((nint)self+40));
	}

	internal static unsafe Crafty.Primitives.Generators.ETextureCoordinateGeneratorType WorldGeneratorGetType(Crafty.Primitives.Generators.CWorldCoordinateGenerator* self)
	{
		return Crafty.Primitives.Generators.ETextureCoordinateGeneratorType.World;
	}

	/// <summary>
	/// Same allocate-then-construct pattern as ReferenceClone, with a 48-byte block and opy as the
	/// copy step. The block is freed only if opy throws.
	/// </summary>
	internal static unsafe Crafty.Primitives.Generators.CTextureCoordinateGenerator* WorldGeneratorClone(Crafty.Primitives.Generators.CWorldCoordinateGenerator* self)
	{
		Crafty.Primitives.Generators.CWorldCoordinateGenerator* memory = (Crafty.Primitives.Generators.CWorldCoordinateGenerator*)@new(48u);
		bool constructed = false;
		Crafty.Primitives.Generators.CWorldCoordinateGenerator* clone;
		try
		{
			if (memory!=null)
			{
				clone = opy(memory, self);
			}
			else
			{
				clone = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				delete((void*)memory);
			}
		}
		return (Crafty.Primitives.Generators.CTextureCoordinateGenerator*)clone;
	}

	/// <summary>
	/// Initialises self through oqr, the same routine HashMapConstruct uses. Destruction, however,
	/// goes through oqi in ConfigurationDestruct, not oqs.
	/// </summary>
	internal static unsafe Crafty.Configuration.CConfiguration* ConfigurationConstruct(Crafty.Configuration.CConfiguration* self)
	{
		oqr((stdext.cgl*)self);
		return self;
	}

	internal static unsafe void ConfigurationDestruct(Crafty.Configuration.CConfiguration* self)
	{
		oqi((Crafty.Collections.mx*)self);
	}

	internal static unsafe Crafty.Collections.mx* HashMapConstruct(Crafty.Collections.mx* self)
	{
		oqr((stdext.cgl*)self);
		return self;
	}

	/// <summary>
	/// Same two-word result as the other ListEnd overloads, but here the list sits at self+8 rather
	/// than self+4.
	/// </summary>
	internal static unsafe std.lm.lq* ListEnd(Crafty.Collections.mx* self, std.lm.lq* result)
	{
		std.lm* list = (std.lm*)((nint)self+8);
		*(int*)((nint)result+4) = *(int*)((nint)list+4);
		*(int*)result = (int)list;
		return result;
	}

	internal static unsafe std.ls.lv* ListEnd(Crafty.Collections.my* self, std.ls.lv* result)
	{
		std.ls* list = (std.ls*)((nint)self+8);
		*(int*)((nint)result+4) = *(int*)((nint)list+4);
		*(int*)result = (int)list;
		return result;
	}

	internal static unsafe Crafty.Collections.mx.CSTDHashMap* HashMapConstruct(Crafty.Collections.mx.CSTDHashMap* self)
	{
		oqr((stdext.cgl*)self);
		return self;
	}

	/// <summary>
	/// Both HashMapDestruct overloads end the map through oqs, matching the oqr used to construct
	/// it.
	/// </summary>
	internal static unsafe void HashMapDestruct(Crafty.Collections.mx.CSTDHashMap* self)
	{
		oqs((stdext.mh*)self);
	}

	internal static unsafe void HashMapDestruct(stdext.cgl* self)
	{
		oqs((stdext.mh*)self);
	}

	internal static unsafe std.pi* AllocatorConstruct(std.pi* self)
	{
		return self;
	}

	/// <summary>
	/// Runs iqe first, then deletes the block whose address is at +4. Zeroing +4 afterwards leaves
	/// no dangling address in the field. ListTidy performs the same three steps.
	/// </summary>
	internal static unsafe void ListDestruct(std.lm* self)
	{
		iqe(self);
		delete((void*)*(int*)((nint)self+4));
		*(int*)((nint)self+4) = 0;
	}

	/// <summary>
	/// Frees the storage block only when its +4 address is nonzero. It then zeroes +4, +8 and +12
	/// whether or not anything was freed, so the vector always ends up empty.
	/// </summary>
	internal static unsafe void VectorTidy(std.nn* self)
	{
		uint storage = (uint)(*(int*)((nint)self+4));
		if (storage!=0)
		{
			delete((void*)storage);
		}
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
	}

	/// <summary>
	/// Assignment is delegated to ori with the same count and value; nothing else is touched here.
	/// </summary>
	internal static unsafe void VectorAssign(std.nn* self, uint _Count, stdext.mh._List_position* _Val)
	{
		ori(self, _Count, _Val);
	}

	/// <summary>
	/// Same setup as the alr ListConstruct, taking the +4 value from itl instead of ocg.
	/// </summary>
	internal static unsafe std.lm* ListConstruct(std.lm* self, std.pi* _Al)
	{
		*(int*)((nint)self+4) = itl(self);
		*(int*)((nint)self+8) = 0;
		return self;
	}

	internal static unsafe void ListTidy(std.lm* self)
	{
		iqe(self);
		delete((void*)*(int*)((nint)self+4));
		*(int*)((nint)self+4) = 0;
	}

	/// <summary>
	/// Building with _Count copies of _Val is left entirely to orl.
	/// </summary>
	internal static unsafe std.nn* VectorConstruct(std.nn* self, uint _Count, stdext.mh._List_position* _Val, std.op* _Al)
	{
		orl(self, _Count, _Val);
		return self;
	}

	/// <summary>
	/// Identical to VectorTidy: conditional free, then all three words cleared.
	/// </summary>
	internal static unsafe void VectorDestruct(std.nn* self)
	{
		uint storage = (uint)(*(int*)((nint)self+4));
		if (storage!=0)
		{
			delete((void*)storage);
		}
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
	}

	[SpecialName]
	internal static unsafe std.pi* AllocatorConstruct(std.pi* self, std.pi* other)
	{
		return self;
	}

	internal static unsafe std.cgm* BaseConstruct(std.cgm* self, std.pi* _Al)
	{
		return self;
	}

	/// <summary>
	/// The insertion position is passed to isc by value, together with the count and value.
	/// </summary>
	internal static unsafe void VectorInsert(std.nn* self, std.mj _Where, uint _Count, stdext.mh._List_position* _Val)
	{
		isc(self, _Where, _Count, _Val);
	}

	internal static unsafe std.cgn* BaseConstruct(std.cgn* self, std.op* _Al)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.op* AllocatorConstruct(std.op* self, std.op* other)
	{
		return self;
	}

	internal static unsafe std.cgo* BaseConstruct(std.cgo* self, std.pi* _Al)
	{
		return self;
	}

	/// <summary>
	/// Reserves room for _Capacity 8-byte elements. All three words are zeroed first, so even the
	/// zero-capacity return leaves an empty vector with no storage. On success, +4 and +8 both hold
	/// the new block and +12 holds its end. Example: capacity 4 at address 0x1000 gives 0x1000,
	/// 0x1000 and 0x1020.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool VectorBuy(std.nn* self, uint _Capacity)
	{
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
		if (_Capacity==0)
		{
			return false;
		}
		// Counts greater than 536870911 call itq before allocation. The code continues past it
		// only if itq returns.
		if (536870911u<_Capacity)
		{
			itq();
		}
		// its allocates through self viewed as std.op. Its result is then written as the start,
		// the current end and the base for the capacity end.
		stdext.mh._List_position* storage = its((std.op*)self, _Capacity);
		*(int*)((nint)self+4) = (int)storage;
		*(int*)((nint)self+8) = (int)storage;
		*(int*)((nint)self+12) = (int)((int)_Capacity*8+(nint)storage);
		return true;
	}

	internal static unsafe std.nz* BaseConstruct(std.nz* self, std.pi* _Al)
	{
		return self;
	}

	internal static unsafe std.op* AllocatorConstruct(std.op* self, std.pi* other)
	{
		return self;
	}

	internal static unsafe std.pn* AllocatorConstruct(std.pn* self, std.pi* other)
	{
		return self;
	}

	internal static unsafe std.oa* AllocatorConstruct(std.oa* self, std.pi* other)
	{
		return self;
	}

	internal static unsafe Crafty.Types.CString* GroupGetName(Crafty.Configuration.Specifications.CGroup* self)
	{
		// The name sits at offset 0 of the group, so the group address itself is returned as the
		// CString.
		return (Crafty.Types.CString*)self;
	}

	internal static unsafe Crafty.Configuration.Specifications.CGroup* SpecificationGetGroup(Crafty.Configuration.CSpecification* self)
	{
		// The group is stored as a pointer in the specification's first word. The stored pointer
		// is returned as is, without copying the group.
		return (Crafty.Configuration.Specifications.CGroup*)(*(int*)self);
	}

	/// <summary>
	/// Takes the length from RootFilter's first word and stores it at both +0 and +4 of self. It
	/// then allocates a private copy of the character data from RootFilter+8 and stores the buffer
	/// address at +8.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CRootFilter* RootFilterConstruct(Crafty.Configuration.GameInfo.CRootFilter* self, Crafty.Types.CString* RootFilter)
	{
		*(int*)self = *(int*)RootFilter;
		int* name = (int*)((nint)self+4);
		int length = *(int*)RootFilter;
		*name = length;
		// One extra byte makes room for the terminator. Example: a length of 5 asks qem for 6
		// bytes.
		sbyte* buffer = (sbyte*)qem((uint)(length+1));
		*(int*)((nint)self+8) = (int)buffer;
		// strcpy_s is limited to length+1 bytes, the size of the buffer just allocated.
		strcpy_s(buffer, (uint)(*name+1), (sbyte*)(*(int*)((nint)RootFilter+8)));
		return self;
	}

	/// <summary>
	/// Same copy steps as RootFilterConstruct, applied to a file filter.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CFileFilter* FileFilterConstruct(Crafty.Configuration.GameInfo.CFileFilter* self, Crafty.Types.CString* FileFilter)
	{
		*(int*)self = *(int*)FileFilter;
		int* name = (int*)((nint)self+4);
		int length = *(int*)FileFilter;
		*name = length;
		sbyte* buffer = (sbyte*)qem((uint)(length+1));
		*(int*)((nint)self+8) = (int)buffer;
		strcpy_s(buffer, (uint)(*name+1), (sbyte*)(*(int*)((nint)FileFilter+8)));
		return self;
	}

	internal static unsafe Crafty.Collections.vq* FiltersGetRootFilters(Crafty.Configuration.GameInfo.CFilters* self)
	{
		// The three filter collections sit at offsets 0, 20 and 40 of the filters object. These
		// accessors return interior pointers to them.
		return (Crafty.Collections.vq*)self;
	}

	internal static unsafe Crafty.Collections.vr* FiltersGetFileFilters(Crafty.Configuration.GameInfo.CFilters* self)
	{
		return (Crafty.Collections.vr*)((nint)self+20);
	}

	internal static unsafe Crafty.Collections.vs* FiltersGetRootAndFileFilters(Crafty.Configuration.GameInfo.CFilters* self)
	{
		return (Crafty.Collections.vs*)((nint)self+40);
	}

	internal static unsafe Crafty.Collections.vt* CollectionConstruct(Crafty.Collections.vt* self)
	{
		return self;
	}

	internal static unsafe Crafty.Collections.vu* CollectionConstruct(Crafty.Collections.vu* self)
	{
		return self;
	}

	internal static unsafe Crafty.Collections.vv* CollectionConstruct(Crafty.Collections.vv* self)
	{
		return self;
	}

	internal static unsafe Crafty.Configuration.GameInfo.CFilters* GameGetBaseFilters(Crafty.Configuration.GameInfo.CGame* self)
	{
		// Base filters are at +12 and extra filters at +72 of the game. Both are returned as
		// interior pointers.
		return (Crafty.Configuration.GameInfo.CFilters*)((nint)self+12);
	}

	internal static unsafe Crafty.Configuration.GameInfo.CFilters* GameGetExtraFilters(Crafty.Configuration.GameInfo.CGame* self)
	{
		return (Crafty.Configuration.GameInfo.CFilters*)((nint)self+72);
	}

	internal static unsafe Crafty.Collections.vw* ModificationGetPrimaryList(Crafty.Configuration.GameInfo.CModification* self)
	{
		// The primary and secondary lists are at +64 and +84. The entity models follow at +104.
		return (Crafty.Collections.vw*)((nint)self+64);
	}

	internal static unsafe Crafty.Collections.vw* ModificationGetSecondaryList(Crafty.Configuration.GameInfo.CModification* self)
	{
		return (Crafty.Collections.vw*)((nint)self+84);
	}

	internal static unsafe Crafty.Collections.vx* ModificationGetEntityModels(Crafty.Configuration.GameInfo.CModification* self)
	{
		return (Crafty.Collections.vx*)((nint)self+104);
	}

	internal static unsafe Crafty.Collections.vy* CollectionConstruct(Crafty.Collections.vy* self)
	{
		return self;
	}

	internal static unsafe Crafty.Collections.vz* CollectionConstruct(Crafty.Collections.vz* self)
	{
		return self;
	}

	internal static unsafe Crafty.Collections.wj* CollectionConstruct(Crafty.Collections.wj* self)
	{
		return self;
	}

	internal static unsafe Crafty.Collections.wl* CollectionConstruct(Crafty.Collections.wl* self)
	{
		return self;
	}

	/// <summary>
	/// Same two-word result as the first ListEnd, with the list at self+4.
	/// </summary>
	internal static unsafe std.ud.ue* ListEnd(Crafty.Collections.vm* self, std.ud.ue* result)
	{
		std.ud* list = (std.ud*)((nint)self+4);
		*(int*)((nint)result+4) = *(int*)((nint)list+4);
		*(int*)result = (int)list;
		return result;
	}

	internal static unsafe std.ug.uh* ListEnd(Crafty.Collections.vo* self, std.ug.uh* result)
	{
		std.ug* list = (std.ug*)((nint)self+4);
		*(int*)((nint)result+4) = *(int*)((nint)list+4);
		*(int*)result = (int)list;
		return result;
	}

	/// <summary>
	/// A null start address counts as empty. Otherwise the byte span to the end word is shifted
	/// right by 2, one step per 4-byte pointer.
	/// </summary>
	internal static unsafe byte ArrayIsEmpty(Crafty.Collections.vq* self)
	{
		int isEmpty;
		uint first = (uint)(*(int*)((nint)self+8));
		// In C# the subtraction binds before the shift, and the shift before the comparison.
		// Example: start 0x1000 and end 0x100C give 12>>2 = 3, so not empty.
		if (first==0 || *(int*)((nint)self+12)-(int)first>>2==0)
		{
			isEmpty = 1;
		}
		else
		{
			isEmpty = 0;
		}
		return (byte)isEmpty;
	}

	/// <summary>
	/// Returns 0 for a null start; otherwise (end - start) &gt;&gt; 2. Example: 0x2000 and 0x2010
	/// give 4.
	/// </summary>
	internal static unsafe uint ArrayGetCount(Crafty.Collections.vq* self)
	{
		uint first = (uint)(*(int*)((nint)self+8));
		int count;
		if (first==0)
		{
			count = 0;
		}
		else
		{
			count = *(int*)((nint)self+12)-(int)first>>2;
		}
		return (uint)count;
	}

	/// <summary>
	/// Returns the first element pointer. The first check requires start &lt;= end, and the second
	/// requires start &lt; end, so any empty array also calls _invalid_parameter_noinfo.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CRootFilter* ArrayFirst(Crafty.Collections.vq* self)
	{
		Crafty.Configuration.GameInfo.CRootFilter** first = (Crafty.Configuration.GameInfo.CRootFilter**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		// The strict comparison is what rejects an empty array whose start equals its end.
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	/// <summary>
	/// Same checks and the same result as ArrayFirst.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CRootFilter* ArrayFirstConst(Crafty.Collections.vq* self)
	{
		Crafty.Configuration.GameInfo.CRootFilter** first = (Crafty.Configuration.GameInfo.CRootFilter**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	internal static unsafe Crafty.Configuration.GameInfo.CRootFilter* ArrayLast(Crafty.Collections.vq* self)
	{
		// The element address comes from oxn on the vector at self+4. The pointer stored there is
		// read and returned.
		return (Crafty.Configuration.GameInfo.CRootFilter*)(*(int*)oxn((std.wd*)((nint)self+4)));
	}

	internal static unsafe Crafty.Configuration.GameInfo.CRootFilter* ArrayLastConst(Crafty.Collections.vq* self)
	{
		return (Crafty.Configuration.GameInfo.CRootFilter*)(*(int*)qzu((std.wd*)((nint)self+4)));
	}

	internal static unsafe void CollectionDestruct(Crafty.Collections.vt* self)
	{
	}

	/// <summary>
	/// Clears the start, current-end and capacity-end words, which ArrayIsEmpty then reports as
	/// empty.
	/// </summary>
	internal static unsafe std.wd* VectorConstruct(std.wd* self)
	{
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
		return self;
	}

	/// <summary>
	/// Conditional free and clearing of all three words, as in the std.nn VectorTidy.
	/// </summary>
	internal static unsafe void VectorTidy(std.wd* self)
	{
		uint storage = (uint)(*(int*)((nint)self+4));
		if (storage!=0)
		{
			delete((void*)storage);
		}
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
	}

	/// <summary>
	/// Same emptiness test as the other ArrayIsEmpty overloads, on the vector at self+4.
	/// </summary>
	internal static unsafe byte ArrayIsEmpty(Crafty.Collections.vr* self)
	{
		int isEmpty;
		uint first = (uint)(*(int*)((nint)self+8));
		if (first==0 || *(int*)((nint)self+12)-(int)first>>2==0)
		{
			isEmpty = 1;
		}
		else
		{
			isEmpty = 0;
		}
		return (byte)isEmpty;
	}

	/// <summary>
	/// Counts 4-byte entries between self+8 and self+12, returning 0 for a null start.
	/// </summary>
	internal static unsafe uint ArrayGetCount(Crafty.Collections.vr* self)
	{
		uint first = (uint)(*(int*)((nint)self+8));
		int count;
		if (first==0)
		{
			count = 0;
		}
		else
		{
			count = *(int*)((nint)self+12)-(int)first>>2;
		}
		return (uint)count;
	}

	/// <summary>
	/// Both the non-const and const forms require start &lt; end before dereferencing the first
	/// entry.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CFileFilter* ArrayFirst(Crafty.Collections.vr* self)
	{
		Crafty.Configuration.GameInfo.CFileFilter** first = (Crafty.Configuration.GameInfo.CFileFilter**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	internal static unsafe Crafty.Configuration.GameInfo.CFileFilter* ArrayFirstConst(Crafty.Collections.vr* self)
	{
		Crafty.Configuration.GameInfo.CFileFilter** first = (Crafty.Configuration.GameInfo.CFileFilter**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	internal static unsafe Crafty.Configuration.GameInfo.CFileFilter* ArrayLast(Crafty.Collections.vr* self)
	{
		// oxy, called on the vector at self+4, supplies the address of the last entry; qzw serves
		// the const form.
		return (Crafty.Configuration.GameInfo.CFileFilter*)(*(int*)oxy((std.we*)((nint)self+4)));
	}

	internal static unsafe Crafty.Configuration.GameInfo.CFileFilter* ArrayLastConst(Crafty.Collections.vr* self)
	{
		return (Crafty.Configuration.GameInfo.CFileFilter*)(*(int*)qzw((std.we*)((nint)self+4)));
	}

	internal static unsafe void CollectionDestruct(Crafty.Collections.vu* self)
	{
	}

	/// <summary>
	/// All three vector words start at zero, so the collection starts empty.
	/// </summary>
	internal static unsafe std.we* VectorConstruct(std.we* self)
	{
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
		return self;
	}

	internal static unsafe void VectorTidy(std.we* self)
	{
		uint storage = (uint)(*(int*)((nint)self+4));
		if (storage!=0)
		{
			delete((void*)storage);
		}
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
	}

	/// <summary>
	/// The empty test and count apply to the root-and-file filter array at CFilters+40.
	/// </summary>
	internal static unsafe byte ArrayIsEmpty(Crafty.Collections.vs* self)
	{
		int isEmpty;
		uint first = (uint)(*(int*)((nint)self+8));
		if (first==0 || *(int*)((nint)self+12)-(int)first>>2==0)
		{
			isEmpty = 1;
		}
		else
		{
			isEmpty = 0;
		}
		return (byte)isEmpty;
	}

	internal static unsafe uint ArrayGetCount(Crafty.Collections.vs* self)
	{
		uint first = (uint)(*(int*)((nint)self+8));
		int count;
		if (first==0)
		{
			count = 0;
		}
		else
		{
			count = *(int*)((nint)self+12)-(int)first>>2;
		}
		return (uint)count;
	}

	/// <summary>
	/// Same bounds checks as the other ArrayFirst overloads: start must be at most end, and
	/// strictly less than end.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter* ArrayFirst(Crafty.Collections.vs* self)
	{
		Crafty.Configuration.GameInfo.CRootAndFileFilter** first = (Crafty.Configuration.GameInfo.CRootAndFileFilter**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter* ArrayFirstConst(Crafty.Collections.vs* self)
	{
		Crafty.Configuration.GameInfo.CRootAndFileFilter** first = (Crafty.Configuration.GameInfo.CRootAndFileFilter**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	/// <summary>
	/// The last entry is read through the address returned by oyj; the const form uses qzy.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter* ArrayLast(Crafty.Collections.vs* self)
	{
		return (Crafty.Configuration.GameInfo.CRootAndFileFilter*)(*(int*)oyj((std.wf*)((nint)self+4)));
	}

	internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter* ArrayLastConst(Crafty.Collections.vs* self)
	{
		return (Crafty.Configuration.GameInfo.CRootAndFileFilter*)(*(int*)qzy((std.wf*)((nint)self+4)));
	}

	internal static unsafe void CollectionDestruct(Crafty.Collections.vv* self)
	{
	}

	/// <summary>
	/// Zeroes the same three words that VectorTidy later frees and clears.
	/// </summary>
	internal static unsafe std.wf* VectorConstruct(std.wf* self)
	{
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
		return self;
	}

	internal static unsafe void VectorTidy(std.wf* self)
	{
		uint storage = (uint)(*(int*)((nint)self+4));
		if (storage!=0)
		{
			delete((void*)storage);
		}
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
	}

	/// <summary>
	/// The empty test and count work the same way for the string lists that
	/// ModificationGetPrimaryList and ModificationGetSecondaryList return.
	/// </summary>
	internal static unsafe byte ArrayIsEmpty(Crafty.Collections.vw* self)
	{
		int isEmpty;
		uint first = (uint)(*(int*)((nint)self+8));
		if (first==0 || *(int*)((nint)self+12)-(int)first>>2==0)
		{
			isEmpty = 1;
		}
		else
		{
			isEmpty = 0;
		}
		return (byte)isEmpty;
	}

	internal static unsafe uint ArrayGetCount(Crafty.Collections.vw* self)
	{
		uint first = (uint)(*(int*)((nint)self+8));
		int count;
		if (first==0)
		{
			count = 0;
		}
		else
		{
			count = *(int*)((nint)self+12)-(int)first>>2;
		}
		return (uint)count;
	}

	/// <summary>
	/// Returns the first CString pointer after both bounds checks. An empty list reaches
	/// _invalid_parameter_noinfo.
	/// </summary>
	internal static unsafe Crafty.Types.CString* ArrayFirst(Crafty.Collections.vw* self)
	{
		Crafty.Types.CString** first = (Crafty.Types.CString**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	internal static unsafe Crafty.Types.CString* ArrayFirstConst(Crafty.Collections.vw* self)
	{
		Crafty.Types.CString** first = (Crafty.Types.CString**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	/// <summary>
	/// oyu, or raa in the const form, locates the last slot; the pointer stored there is returned.
	/// </summary>
	internal static unsafe Crafty.Types.CString* ArrayLast(Crafty.Collections.vw* self)
	{
		return (Crafty.Types.CString*)(*(int*)oyu((std.wg*)((nint)self+4)));
	}

	internal static unsafe Crafty.Types.CString* ArrayLastConst(Crafty.Collections.vw* self)
	{
		return (Crafty.Types.CString*)(*(int*)raa((std.wg*)((nint)self+4)));
	}

	internal static unsafe void CollectionDestruct(Crafty.Collections.vy* self)
	{
	}

	/// <summary>
	/// Clears start, current end and capacity end before first use.
	/// </summary>
	internal static unsafe std.wg* VectorConstruct(std.wg* self)
	{
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
		return self;
	}

	internal static unsafe void VectorTidy(std.wg* self)
	{
		uint storage = (uint)(*(int*)((nint)self+4));
		if (storage!=0)
		{
			delete((void*)storage);
		}
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
	}

	/// <summary>
	/// Same emptiness test and 4-byte-step count, applied to the entity models at
	/// CModification+104.
	/// </summary>
	internal static unsafe byte ArrayIsEmpty(Crafty.Collections.vx* self)
	{
		int isEmpty;
		uint first = (uint)(*(int*)((nint)self+8));
		if (first==0 || *(int*)((nint)self+12)-(int)first>>2==0)
		{
			isEmpty = 1;
		}
		else
		{
			isEmpty = 0;
		}
		return (byte)isEmpty;
	}

	internal static unsafe uint ArrayGetCount(Crafty.Collections.vx* self)
	{
		uint first = (uint)(*(int*)((nint)self+8));
		int count;
		if (first==0)
		{
			count = 0;
		}
		else
		{
			count = *(int*)((nint)self+12)-(int)first>>2;
		}
		return (uint)count;
	}

	/// <summary>
	/// Requires start &lt; end before reading the first CEntityModel pointer.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CEntityModel* ArrayFirst(Crafty.Collections.vx* self)
	{
		Crafty.Configuration.GameInfo.CEntityModel** first = (Crafty.Configuration.GameInfo.CEntityModel**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	internal static unsafe Crafty.Configuration.GameInfo.CEntityModel* ArrayFirstConst(Crafty.Collections.vx* self)
	{
		Crafty.Configuration.GameInfo.CEntityModel** first = (Crafty.Configuration.GameInfo.CEntityModel**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	/// <summary>
	/// The last entry comes through ozf, or through rac in the const form.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CEntityModel* ArrayLast(Crafty.Collections.vx* self)
	{
		return (Crafty.Configuration.GameInfo.CEntityModel*)(*(int*)ozf((std.wh*)((nint)self+4)));
	}

	internal static unsafe Crafty.Configuration.GameInfo.CEntityModel* ArrayLastConst(Crafty.Collections.vx* self)
	{
		return (Crafty.Configuration.GameInfo.CEntityModel*)(*(int*)rac((std.wh*)((nint)self+4)));
	}

	internal static unsafe void CollectionDestruct(Crafty.Collections.vz* self)
	{
	}

	/// <summary>
	/// All three words start at zero, so both the empty test and the count report no entries.
	/// </summary>
	internal static unsafe std.wh* VectorConstruct(std.wh* self)
	{
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
		return self;
	}

	/// <summary>
	/// Frees storage only if present, then clears all three words.
	/// </summary>
	internal static unsafe void VectorTidy(std.wh* self)
	{
		uint storage = (uint)(*(int*)((nint)self+4));
		if (storage!=0)
		{
			delete((void*)storage);
		}
		*(int*)((nint)self+4) = 0;
		*(int*)((nint)self+8) = 0;
		*(int*)((nint)self+12) = 0;
	}

	/// <summary>
	/// Null start or a zero 4-byte span means empty, as in every overload here.
	/// </summary>
	internal static unsafe byte ArrayIsEmpty(Crafty.Collections.wi* self)
	{
		int isEmpty;
		uint first = (uint)(*(int*)((nint)self+8));
		if (first==0 || *(int*)((nint)self+12)-(int)first>>2==0)
		{
			isEmpty = 1;
		}
		else
		{
			isEmpty = 0;
		}
		return (byte)isEmpty;
	}

	internal static unsafe uint ArrayGetCount(Crafty.Collections.wi* self)
	{
		uint first = (uint)(*(int*)((nint)self+8));
		int count;
		if (first==0)
		{
			count = 0;
		}
		else
		{
			count = *(int*)((nint)self+12)-(int)first>>2;
		}
		return (uint)count;
	}

	/// <summary>
	/// Returns the first CGame pointer after both bounds checks against the end word at self+12.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CGame* ArrayFirst(Crafty.Collections.wi* self)
	{
		Crafty.Configuration.GameInfo.CGame** first = (Crafty.Configuration.GameInfo.CGame**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	internal static unsafe Crafty.Configuration.GameInfo.CGame* ArrayFirstConst(Crafty.Collections.wi* self)
	{
		Crafty.Configuration.GameInfo.CGame** first = (Crafty.Configuration.GameInfo.CGame**)(*(int*)((nint)self+8));
		if (!((nuint)(nint)first<=(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		if (!((nuint)(nint)first<(uint)(*(int*)((nint)self+12))))
		{
			_invalid_parameter_noinfo();
		}
		return *first;
	}

	/// <summary>
	/// ozq, or rae in the const form, gives the slot holding the last CGame pointer.
	/// </summary>
	internal static unsafe Crafty.Configuration.GameInfo.CGame* ArrayLast(Crafty.Collections.wi* self)
	{
		return (Crafty.Configuration.GameInfo.CGame*)(*(int*)ozq((std.yf*)((nint)self+4)));
	}

	internal static unsafe Crafty.Configuration.GameInfo.CGame* ArrayLastConst(Crafty.Collections.wi* self)
	{
		return (Crafty.Configuration.GameInfo.CGame*)(*(int*)rae((std.yf*)((nint)self+4)));
	}

	/// <summary>
	/// Nothing is released here; like the other CollectionDestruct overloads, this body is empty.
	/// </summary>
	internal static unsafe void CollectionDestruct(Crafty.Collections.wj* self)
	{
	}
}

/*
 * Pointer-level helpers that read and write the engine's lighting, material, option and mesh-index
 * objects at fixed byte offsets, with pointers stored in 4-byte int slots throughout. hyu is a
 * frustum test that rejects a bounding sphere lying wholly outside any of six planes, and hbg
 * fills a CLight with its default field values, which the CLight accessors then read back. Two
 * matching sets of helpers serve ly/nq nodes that hold a CLight pointer at offset 8 and me/nu
 * nodes that hold a CMaterial pointer there. ied and iee share the material manager's bound state
 * at offsets 56, 60 and 64. The amz helpers treat the words at offsets 8 and 12 as the start and
 * end of 12-byte CMeshIndex storage.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

internal partial class Module1
{
	/// <summary>
	/// Returns 1 unless the sphere lies fully outside one of six planes. Each plane is four floats
	/// (a, b, c, d) at 16-byte steps from offset 0 to 92, and the sphere is a centre x, y, z at
	/// offsets 0, 4, 8 with its radius at 12. A plane rejects the sphere when a*x + b*y + c*z + d
	/// &lt; -radius, computed in double. For example, with plane (0, 0, 1, -5), centre (0, 0, 2)
	/// and radius 1, the sum is -3, which is below -1, so the method returns 0. Testing stops at
	/// the first plane that rejects.
	/// </summary>
	internal static unsafe byte hyu(Crafty.Engine.CFrustum* self, Crafty.Types.CBoundingSphere* BoundingSphere)
	{
		// Negated once so that all six comparisons share it. A sphere that straddles a plane gives
		// a value between -radius and radius, so it passes that plane.
		float negativeRadius = -*(float*)((byte*)BoundingSphere + 12);

		// The first plane's terms are added in a different order from the others, but each term
		// still pairs a plane coefficient with the matching centre coordinate.
		if ((double)(*(float*)((byte*)self + 4)) * (double)(*(float*)((byte*)BoundingSphere + 4)) + (double)(*(float*)BoundingSphere) * (double)(*(float*)self) + (double)(*(float*)((byte*)self + 8)) * (double)(*(float*)((byte*)BoundingSphere + 8)) + (double)(*(float*)((byte*)self + 12)) < negativeRadius)
		{
			return 0;
		}

		if ((double)(*(float*)((byte*)self + 16)) * (double)(*(float*)BoundingSphere) + (double)(*(float*)((byte*)self + 20)) * (double)(*(float*)((byte*)BoundingSphere + 4)) + (double)(*(float*)((byte*)self + 24)) * (double)(*(float*)((byte*)BoundingSphere + 8)) + (double)(*(float*)((byte*)self + 28)) < negativeRadius)
		{
			return 0;
		}

		if ((double)(*(float*)((byte*)self + 32)) * (double)(*(float*)BoundingSphere) + (double)(*(float*)((byte*)self + 36)) * (double)(*(float*)((byte*)BoundingSphere + 4)) + (double)(*(float*)((byte*)self + 40)) * (double)(*(float*)((byte*)BoundingSphere + 8)) + (double)(*(float*)((byte*)self + 44)) < negativeRadius)
		{
			return 0;
		}

		if ((double)(*(float*)((byte*)self + 48)) * (double)(*(float*)BoundingSphere) + (double)(*(float*)((byte*)self + 52)) * (double)(*(float*)((byte*)BoundingSphere + 4)) + (double)(*(float*)((byte*)self + 56)) * (double)(*(float*)((byte*)BoundingSphere + 8)) + (double)(*(float*)((byte*)self + 60)) < negativeRadius)
		{
			return 0;
		}

		if ((double)(*(float*)((byte*)self + 64)) * (double)(*(float*)BoundingSphere) + (double)(*(float*)((byte*)self + 68)) * (double)(*(float*)((byte*)BoundingSphere + 4)) + (double)(*(float*)((byte*)self + 72)) * (double)(*(float*)((byte*)BoundingSphere + 8)) + (double)(*(float*)((byte*)self + 76)) < negativeRadius)
		{
			return 0;
		}

		if ((double)(*(float*)((byte*)self + 80)) * (double)(*(float*)BoundingSphere) + (double)(*(float*)((byte*)self + 84)) * (double)(*(float*)((byte*)BoundingSphere + 4)) + (double)(*(float*)((byte*)self + 88)) * (double)(*(float*)((byte*)BoundingSphere + 8)) + (double)(*(float*)((byte*)self + 92)) < negativeRadius)
		{
			return 0;
		}

		return 1;
	}

	/// <summary>
	/// Scales x, y and z in place and returns the same pointer so that calls can be chained. Each
	/// product is formed in double and then rounded back to float. For example, (1, 2, 3) scaled by
	/// 2 becomes (2, 4, 6).
	/// </summary>
	internal static unsafe Crafty.Types.CVector3* hyv(Crafty.Types.CVector3* self, float fValue)
	{
		*(float*)self = (float)((double)(*(float*)self) * (double)fValue);
		*(float*)((byte*)self + 4) = (float)((double)(*(float*)((byte*)self + 4)) * (double)fValue);
		*(float*)((byte*)self + 8) = (float)((double)fValue * (double)(*(float*)((byte*)self + 8)));
		return self;
	}

	/// <summary>
	/// Copies the three colour bytes one at a time from Color into self and returns self. The same
	/// pointer for both arguments leaves the colour unchanged.
	/// </summary>
	internal static unsafe Crafty.Types.CColor3* hcm(Crafty.Types.CColor3* self, Crafty.Types.CColor3* Color)
	{
		*(byte*)self = *(byte*)Color;
		*((byte*)self + 1) = *((byte*)Color + 1);
		*((byte*)self + 2) = *((byte*)Color + 2);
		return self;
	}

	/// <summary>
	/// Reads the byte at offset 0, which hyx writes and hbg sets to 1.
	/// </summary>
	internal static unsafe byte hyw(Crafty.Types.CLight* self)
	{
		return *(byte*)self;
	}

	internal static unsafe void hyx(Crafty.Types.CLight* self, byte bActive)
	{
		*(byte*)self = bActive;
	}

	/// <summary>
	/// Reads the byte at offset 1. hbg sets it to 1, and no setter for it appears here.
	/// </summary>
	internal static unsafe byte hyy(Crafty.Types.CLight* self)
	{
		return *((byte*)self + 1);
	}

	/// <summary>
	/// Reinterprets the int at offset 4 as ELightType. Nothing here checks that the value is a
	/// defined member of the enum. hbg stores 1 there.
	/// </summary>
	internal static unsafe Crafty.Types.ELightType hyz(Crafty.Types.CLight* self)
	{
		return (Crafty.Types.ELightType)(*(int*)((byte*)self + 4));
	}

	/// <summary>
	/// The CLight accessors from here to hze each return the address of a 12-byte vector inside the
	/// light, at offsets 8, 20, 32, 44 and 56. Writes through the returned pointer change the light
	/// itself.
	/// </summary>
	internal static unsafe Crafty.Types.CVector3* hza(Crafty.Types.CLight* self)
	{
		return (Crafty.Types.CVector3*)((byte*)self + 8);
	}

	internal static unsafe Crafty.Types.CVector3* hzb(Crafty.Types.CLight* self)
	{
		return (Crafty.Types.CVector3*)((byte*)self + 20);
	}

	internal static unsafe Crafty.Types.CVector3* hzc(Crafty.Types.CLight* self)
	{
		return (Crafty.Types.CVector3*)((byte*)self + 32);
	}

	internal static unsafe Crafty.Types.CVector3* hzd(Crafty.Types.CLight* self)
	{
		return (Crafty.Types.CVector3*)((byte*)self + 44);
	}

	internal static unsafe Crafty.Types.CVector3* hze(Crafty.Types.CLight* self)
	{
		// After hbg, this vector is (0, 0, -1), and the vectors at offsets 20 and 32 are (1, 1,
		// 1).
		return (Crafty.Types.CVector3*)((byte*)self + 56);
	}

	/// <summary>
	/// The float getters from here to hzk read offsets 72 to 92 in 4-byte steps. After hbg, offset
	/// 72 holds 1, offset 84 holds 45 and the others hold 0.
	/// </summary>
	internal static unsafe float hzf(Crafty.Types.CLight* self)
	{
		return *(float*)((byte*)self + 72);
	}

	internal static unsafe float hzg(Crafty.Types.CLight* self)
	{
		return *(float*)((byte*)self + 76);
	}

	internal static unsafe float hzh(Crafty.Types.CLight* self)
	{
		return *(float*)((byte*)self + 80);
	}

	internal static unsafe float hzi(Crafty.Types.CLight* self)
	{
		return *(float*)((byte*)self + 84);
	}

	internal static unsafe float hzj(Crafty.Types.CLight* self)
	{
		return *(float*)((byte*)self + 88);
	}

	internal static unsafe float hzk(Crafty.Types.CLight* self)
	{
		return *(float*)((byte*)self + 92);
	}

	/// <summary>
	/// Writes the same float that hzk reads, which makes offset 92 the only float of the light with
	/// a setter here.
	/// </summary>
	internal static unsafe void hzl(Crafty.Types.CLight* self, float fObjectDistance)
	{
		*(float*)((byte*)self + 92) = fObjectDistance;
	}

	/// <summary>
	/// hzm and hzn read the single bytes at offsets 57 and 58 of the options block.
	/// </summary>
	internal static unsafe byte hzm(Crafty.Engine.COptions* self)
	{
		return *((byte*)self + 57);
	}

	internal static unsafe byte hzn(Crafty.Engine.COptions* self)
	{
		return *((byte*)self + 58);
	}

	/// <summary>
	/// Returns an address inside the engine rather than a copy, so option reads and writes through
	/// it act on the engine's own block at offset 44.
	/// </summary>
	internal static unsafe Crafty.Engine.COptions* hzo(Crafty.Engine.CEngine* self)
	{
		return (Crafty.Engine.COptions*)((byte*)self + 44);
	}

	internal static unsafe Crafty.Collections.na* hzt(Crafty.Collections.na* self)
	{
		return self;
	}

	/// <summary>
	/// Returns 1 when the int at offset 12 is zero and 0 otherwise. ial returns the same int as an
	/// unsigned count, so a negative value would come back as a large uint.
	/// </summary>
	internal static unsafe byte iak(Crafty.Collections.mz* self)
	{
		return (byte)(*(int*)((byte*)self + 12) == 0 ? 1 : 0);
	}

	internal static unsafe uint ial(Crafty.Collections.mz* self)
	{
		return (uint)(*(int*)((byte*)self + 12));
	}

	/// <summary>
	/// Fills result with a pair of words: word 0 holds the address of the sub-object at self + 4,
	/// and word 4 holds that sub-object's own word at offset 4. The shape is the same as ibg builds
	/// directly from a ly, so pairs made either way can be compared by ibb and ibt.
	/// </summary>
	internal static unsafe std.ly.ma* iau(Crafty.Collections.mz* self, std.ly.ma* result)
	{
		std.ly* list = (std.ly*)((byte*)self + 4);

		*(int*)((byte*)result + 4) = *(int*)((byte*)list + 4);
		*(int*)result = (int)list;
		return result;
	}

	internal static unsafe void iaw(Crafty.Collections.na* self)
	{
	}

	/// <summary>
	/// Prepares the object by storing whatever ibp returns at offset 4 and zeroing the count at
	/// offset 8. Because ibh and ibi read offset 8, the object reports empty right after this call.
	/// </summary>
	internal static unsafe std.ly* iax(std.ly* self)
	{
		*(int*)((byte*)self + 4) = (int)ibp(self);
		*(int*)((byte*)self + 8) = 0;
		return self;
	}

	internal static unsafe void iay(std.ly* self)
	{
		ibq(self);
	}

	/// <summary>
	/// Returns whether two pairs hold different words at offset 4. Both must share the same
	/// non-zero first word; otherwise Module1._invalid_parameter_noinfo is called before the
	/// comparison. A pair built by icf with a null list has a zero first word and so always takes
	/// that path.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool ibb(std.ly.lz* self, std.ly.lz* _Right)
	{
		uint owner = (uint)(*(int*)self);
		if (owner == 0U || (int)owner != *(int*)_Right)
		{
			Module1._invalid_parameter_noinfo();
		}
		return *(int*)((byte*)self + 4) != *(int*)((byte*)_Right + 4);
	}

	/// <summary>
	/// Views the node's first 4 bytes as a node-pointer slot. ibx gives the slot at offset 4, and
	/// ibe the CLight pointer slot at offset 8.
	/// </summary>
	internal static unsafe std.nq._Node** ibd(std.nq._Node* _Pnode)
	{
		return (std.nq._Node**)_Pnode;
	}

	internal static unsafe Crafty.Types.CLight** ibe(std.nq._Node* _Pnode)
	{
		return (Crafty.Types.CLight**)((byte*)_Pnode + 8);
	}

	/// <summary>
	/// Two overloads differ only in the type of result. Both write this object's word at offset 4
	/// and its own address, the same pair layout as iau.
	/// </summary>
	internal static unsafe std.ly.ma* ibg(std.ly* self, std.ly.ma* result)
	{
		*(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
		*(int*)result = (int)self;
		return result;
	}

	internal static unsafe std.ly.lz* ibg(std.ly* self, std.ly.lz* result)
	{
		*(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
		*(int*)result = (int)self;
		return result;
	}

	/// <summary>
	/// ibh reads the word at offset 8 as unsigned, and ibi tests the same word for zero.
	/// </summary>
	internal static unsafe uint ibh(std.ly* self)
	{
		return (uint)(*(int*)((byte*)self + 8));
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool ibi(std.ly* self)
	{
		return *(int*)((byte*)self + 8) == 0;
	}

	internal static unsafe std.aky* ibr(std.aky* self, std.ou* _Al)
	{
		return self;
	}

	internal static unsafe std.ou* ibs(std.ou* self)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.ou* ibs(std.ou* self, std.ou* other)
	{
		return self;
	}

	/// <summary>
	/// Same owner check as ibb, but returns true when the offset-4 words are equal.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool ibt(std.ly.lz* self, std.ly.lz* _Right)
	{
		uint owner = (uint)(*(int*)self);
		if (owner == 0U || (int)owner != *(int*)_Right)
		{
			Module1._invalid_parameter_noinfo();
		}
		return *(int*)((byte*)self + 4) == *(int*)((byte*)_Right + 4);
	}

	/// <summary>
	/// Stores the comparer's address in the first word of self. Only the pointer is kept, so the
	/// comparer object is not copied.
	/// </summary>
	internal static unsafe Crafty.Collections.mz.CSTDComparer* ibw(Crafty.Collections.mz.CSTDComparer* self, Crafty.Collections.akx* Comparer)
	{
		*(int*)self = (int)Comparer;
		return self;
	}

	internal static unsafe std.nq._Node** ibx(std.nq._Node* _Pnode)
	{
		return (std.nq._Node**)((byte*)_Pnode + 4);
	}

	internal static unsafe std.akz* ibz(std.akz* self, std.ou* _Al)
	{
		return self;
	}

	/// <summary>
	/// Frees the node through Module1.delete. The count argument is never read, so the call frees
	/// the same single block whatever count is passed.
	/// </summary>
	internal static unsafe void ica(std.nr* self, std.nq._Node* _Ptr, uint count)
	{
		Module1.delete((void*)_Ptr);
	}

	internal static unsafe void icc(std.nr* self, std.nq._Node* _Ptr)
	{
	}

	/// <summary>
	/// Writes the pointer held in _Val into the slot _Ptr. A null _Ptr makes the call do nothing,
	/// while _Val is always dereferenced when _Ptr is not null. icu, ico, icx and their CMaterial
	/// counterparts follow the same rule.
	/// </summary>
	internal static unsafe void icd(std.oi* self, std.nq._Node** _Ptr, std.nq._Node** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe void ice(std.oi* self, std.nq._Node** _Ptr)
	{
	}

	/// <summary>
	/// Builds a pair from a node and an owner. The owner word is zeroed first, then the node is
	/// stored, then _Plist is checked and stored. If _Plist is null, the handler is called and the
	/// owner stays zero, which later comparisons through ibb or ibt reject.
	/// </summary>
	internal static unsafe std.ly.lz* icf(std.ly.lz* self, std.nq._Node* _Pnode, std.ly* _Plist)
	{
		*(int*)self = 0;
		*(int*)((byte*)self + 4) = (int)_Pnode;
		if (_Plist == null)
		{
			Module1._invalid_parameter_noinfo();
		}
		*(int*)self = (int)_Plist;
		return self;
	}

	internal static unsafe std.nq._Node* ich(std.ly.lz* self)
	{
		return (std.nq._Node*)(*(int*)((byte*)self + 4));
	}

	internal static unsafe std.ly.ma* ici(std.ly.ma* self, std.nq._Node* _Pnode, std.ly* _Plist)
	{
		*(int*)self = 0;
		*(int*)((byte*)self + 4) = (int)_Pnode;
		if (_Plist == null)
		{
			Module1._invalid_parameter_noinfo();
		}
		*(int*)self = (int)_Plist;
		return self;
	}

	internal static unsafe std.nw* ick(std.nw* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal static unsafe std.nq* icm(std.nq* self, std.ou* _Al)
	{
		return self;
	}

	/// <summary>
	/// Returns a fixed value; self is not read. icp, igg and igi return the same constant.
	/// </summary>
	internal static unsafe uint icn(std.ly* self)
	{
		return 1073741823U;
	}

	internal static unsafe void ico(std.ou* self, Crafty.Types.CLight** _Ptr, Crafty.Types.CLight** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe uint icp(std.ou* self)
	{
		return 1073741823U;
	}

	internal static unsafe std.oi* icr(std.oi* self, std.ou* other)
	{
		return self;
	}

	internal static unsafe void ict(std.nq._Node* _Ptr)
	{
	}

	internal static unsafe void icu(std.nq._Node** _Ptr, std.nq._Node** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe void icv(std.nq._Node** _Ptr)
	{
	}

	internal static unsafe std.nr* icw(std.nr* self, std.ou* other)
	{
		return self;
	}

	internal static unsafe void icx(Crafty.Types.CLight** _Ptr, Crafty.Types.CLight** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe std.ly* iax(std.ly* self, std.ou* _Al)
	{
		*(int*)((byte*)self + 4) = (int)ibp(self);
		*(int*)((byte*)self + 8) = 0;
		return self;
	}

	/// <summary>
	/// Exchanges the words at offsets 4 and 8 between the two objects, so each takes over the
	/// other's contents without copying any nodes. Passing the same object twice leaves it
	/// unchanged.
	/// </summary>
	internal static unsafe void icy(std.ly* self, std.ly* _Right)
	{
		std.nq._Node* myhead = (std.nq._Node*)(*(int*)((byte*)self + 4));
		*(int*)((byte*)self + 4) = *(int*)((byte*)_Right + 4);
		*(int*)((byte*)_Right + 4) = (int)myhead;
		uint mysize = (uint)(*(int*)((byte*)self + 8));
		*(int*)((byte*)self + 8) = *(int*)((byte*)_Right + 8);
		*(int*)((byte*)_Right + 8) = (int)mysize;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool idc(std.ou* self, std.ou* other)
	{
		return true;
	}

	/// <summary>
	/// Swaps two node pointers through a temporary. ide does the same for two 32-bit unsigned
	/// values.
	/// </summary>
	internal static unsafe void idd(std.nq._Node** _Left, std.nq._Node** _Right)
	{
		std.nq._Node* ptr = *_Left;
		*_Left = *_Right;
		*_Right = ptr;
	}

	internal static unsafe void ide(uint* _Left, uint* _Right)
	{
		uint temp = (uint)(*(int*)_Left);
		*(int*)_Left = *(int*)_Right;
		*(int*)_Right = (int)temp;
	}

	/// <summary>
	/// Passes a default forward_iterator_tag to idj. The tag holds no data; only its type goes with
	/// the call. idg does the same with a bidirectional tag for idk.
	/// </summary>
	internal static unsafe void idf(std.ly* self, std.ly.ma _Where, std.ly.ma _First, std.ly.ma _Last)
	{
		std.forward_iterator_tag _Ucat = default(std.forward_iterator_tag);

		idj(self, _Where, _First, _Last, _Ucat);
	}

	internal static unsafe void idg(std.ly.ma _First, std.ly.ma _Last, uint* _Off)
	{
		std.bidirectional_iterator_tag _Ucat = default(std.bidirectional_iterator_tag);

		idk(_First, _Last, _Off, _Ucat);
	}

	internal static unsafe std.bidirectional_iterator_tag* idi(std.bidirectional_iterator_tag* self, std.ly.ma* other)
	{
		return self;
	}

	/// <summary>
	/// Returns the address of the CString stored inline at offset 4 of the material.
	/// </summary>
	internal static unsafe Crafty.Types.CString* idl(Crafty.Types.CMaterial* self)
	{
		return (Crafty.Types.CString*)((byte*)self + 4);
	}

	/// <summary>
	/// Reads the first word of CMaterials as a pointer. igr reads the same kind of pointer from
	/// offset 60 of a CMaterial.
	/// </summary>
	internal static unsafe Crafty.Engine.CMaterialManager* idm(Crafty.Engine.CMaterials* self)
	{
		return (Crafty.Engine.CMaterialManager*)(*(int*)self);
	}

	internal static unsafe Crafty.Collections.ne* idq(Crafty.Collections.ne* self)
	{
		return self;
	}

	/// <summary>
	/// Always calls heq, and also frees the block when bit 0 of flags is set. For example, flags 1
	/// gives heq and then delete, while flags 0 or 2 give heq only. The same address is returned in
	/// both cases.
	/// </summary>
	internal static unsafe void* ids(Crafty.Types.CMaterial* self, uint flags)
	{
		Module1.heq(self);
		if ((flags & 1U) != 0U)
		{
			Module1.delete((void*)self);
		}
		return (void*)self;
	}

	/// <summary>
	/// Keeps the current material, render pass and data at offsets 56, 60 and 64, and does nothing
	/// when all three already match the arguments. Otherwise hez is called for the old material
	/// with its stored pass, and then the new triple is stored and passed to hey. For example,
	/// moving from (M, 0, D) to (M, 1, D) calls hez(M, 0) and then hey(M, 1, D).
	/// </summary>
	internal static unsafe void ied(Crafty.Engine.CMaterialManager* self, Crafty.Types.CMaterial* pMaterial, uint uiRenderPass, void* pData)
	{
		uint currentMaterial = (uint)(*(int*)((byte*)self + 56));
		if (currentMaterial != (uint)pMaterial || *(int*)((byte*)self + 60) != (int)uiRenderPass || *(int*)((byte*)self + 64) != (int)pData)
		{
			if (currentMaterial != 0U)
			{
				Module1.hez(currentMaterial, (uint)(*(int*)((byte*)self + 60)));
			}
			// A null material only clears offset 56, so the pass and data at offsets 60 and 64
			// keep their old values. The next call then sees no current material and skips hez.
			if (pMaterial != null)
			{
				*(int*)((byte*)self + 56) = (int)pMaterial;
				*(int*)((byte*)self + 60) = (int)uiRenderPass;
				*(int*)((byte*)self + 64) = (int)pData;
				Module1.hey(pMaterial, uiRenderPass, pData);
				return;
			}
			*(int*)((byte*)self + 56) = 0;
		}
	}

	/// <summary>
	/// Calls hez for a bound material with its stored pass before clearing offset 56. A second call
	/// therefore does nothing, because offset 56 is already zero.
	/// </summary>
	internal static unsafe void iee(Crafty.Engine.CMaterialManager* self)
	{
		uint currentMaterial = (uint)(*(int*)((byte*)self + 56));
		if (currentMaterial != 0U)
		{
			Module1.hez(currentMaterial, (uint)(*(int*)((byte*)self + 60)));
			*(int*)((byte*)self + 56) = 0;
		}
	}

	/// <summary>
	/// The helpers from here to igp repeat the CLight set for nd, me, nu and ok, with nodes that
	/// hold a CMaterial pointer at offset 8. The offsets, owner checks and null handling are the
	/// same as in their counterparts above.
	/// </summary>
	internal static unsafe byte ieg(Crafty.Collections.nd* self)
	{
		return (byte)(*(int*)((byte*)self + 12) == 0 ? 1 : 0);
	}

	internal static unsafe uint ieh(Crafty.Collections.nd* self)
	{
		return (uint)(*(int*)((byte*)self + 12));
	}

	internal static unsafe std.me.mg* ieq(Crafty.Collections.nd* self, std.me.mg* result)
	{
		std.me* list = (std.me*)((byte*)self + 4);

		*(int*)((byte*)result + 4) = *(int*)((byte*)list + 4);
		*(int*)result = (int)list;
		return result;
	}

	internal static unsafe void ier(Crafty.Collections.ne* self)
	{
	}

	/// <summary>
	/// Like iax: stores the result of ifj at offset 4 and zeroes the count at offset 8, so ifb and
	/// ifc report empty right after.
	/// </summary>
	internal static unsafe std.me* ies(std.me* self)
	{
		*(int*)((byte*)self + 4) = (int)ifj(self);
		*(int*)((byte*)self + 8) = 0;
		return self;
	}

	internal static unsafe void iet(std.me* self)
	{
		ifk(self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool iew(std.me.mf* self, std.me.mf* _Right)
	{
		uint owner = (uint)(*(int*)self);
		if (owner == 0U || (int)owner != *(int*)_Right)
		{
			Module1._invalid_parameter_noinfo();
		}
		return *(int*)((byte*)self + 4) != *(int*)((byte*)_Right + 4);
	}

	internal static unsafe std.nu._Node** iex(std.nu._Node* _Pnode)
	{
		return (std.nu._Node**)_Pnode;
	}

	internal static unsafe Crafty.Types.CMaterial** iey(std.nu._Node* _Pnode)
	{
		return (Crafty.Types.CMaterial**)((byte*)_Pnode + 8);
	}

	internal static unsafe std.me.mg* ifa(std.me* self, std.me.mg* result)
	{
		*(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
		*(int*)result = (int)self;
		return result;
	}

	internal static unsafe std.me.mf* ifa(std.me* self, std.me.mf* result)
	{
		*(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
		*(int*)result = (int)self;
		return result;
	}

	internal static unsafe uint ifb(std.me* self)
	{
		return (uint)(*(int*)((byte*)self + 8));
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool ifc(std.me* self)
	{
		return *(int*)((byte*)self + 8) == 0;
	}

	internal static unsafe std.all* ifl(std.all* self, std.pc* _Al)
	{
		return self;
	}

	internal static unsafe std.pc* ifm(std.pc* self)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.pc* ifm(std.pc* self, std.pc* other)
	{
		return self;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool ifn(std.me.mf* self, std.me.mf* _Right)
	{
		uint owner = (uint)(*(int*)self);
		if (owner == 0U || (int)owner != *(int*)_Right)
		{
			Module1._invalid_parameter_noinfo();
		}
		return *(int*)((byte*)self + 4) == *(int*)((byte*)_Right + 4);
	}

	internal static unsafe std.nu._Node** ifq(std.nu._Node* _Pnode)
	{
		return (std.nu._Node**)((byte*)_Pnode + 4);
	}

	internal static unsafe std.alm* ifs(std.alm* self, std.pc* _Al)
	{
		return self;
	}

	internal static unsafe void ift(std.nv* self, std.nu._Node* _Ptr, uint count)
	{
		Module1.delete((void*)_Ptr);
	}

	internal static unsafe void ifv(std.nv* self, std.nu._Node* _Ptr)
	{
	}

	internal static unsafe void ifw(std.ok* self, std.nu._Node** _Ptr, std.nu._Node** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe void ifx(std.ok* self, std.nu._Node** _Ptr)
	{
	}

	internal static unsafe std.me.mf* ify(std.me.mf* self, std.nu._Node* _Pnode, std.me* _Plist)
	{
		*(int*)self = 0;
		*(int*)((byte*)self + 4) = (int)_Pnode;
		if (_Plist == null)
		{
			Module1._invalid_parameter_noinfo();
		}
		*(int*)self = (int)_Plist;
		return self;
	}

	internal static unsafe std.nu._Node* iga(std.me.mf* self)
	{
		return (std.nu._Node*)(*(int*)((byte*)self + 4));
	}

	/// <summary>
	/// Like ici: the owner is set only after the node is stored and _Plist is checked, so a null
	/// list leaves a zero owner.
	/// </summary>
	internal static unsafe std.me.mg* igb(std.me.mg* self, std.nu._Node* _Pnode, std.me* _Plist)
	{
		*(int*)self = 0;
		*(int*)((byte*)self + 4) = (int)_Pnode;
		if (_Plist == null)
		{
			Module1._invalid_parameter_noinfo();
		}
		*(int*)self = (int)_Plist;
		return self;
	}

	internal static unsafe std.ny* igd(std.ny* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal static unsafe std.nu* igf(std.nu* self, std.pc* _Al)
	{
		return self;
	}

	internal static unsafe uint igg(std.me* self)
	{
		return 1073741823U;
	}

	internal static unsafe void igh(std.pc* self, Crafty.Types.CMaterial** _Ptr, Crafty.Types.CMaterial** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe uint igi(std.pc* self)
	{
		return 1073741823U;
	}

	internal static unsafe std.ok* igj(std.ok* self, std.pc* other)
	{
		return self;
	}

	internal static unsafe void igl(std.nu._Node* _Ptr)
	{
	}

	internal static unsafe void igm(std.nu._Node** _Ptr, std.nu._Node** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe void ign(std.nu._Node** _Ptr)
	{
	}

	internal static unsafe std.nv* igo(std.nv* self, std.pc* other)
	{
		return self;
	}

	internal static unsafe void igp(Crafty.Types.CMaterial** _Ptr, Crafty.Types.CMaterial** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	/// <summary>
	/// hau and haw return the pointer without writing any field, so the contents stay as they were
	/// before.
	/// </summary>
	internal static unsafe Crafty.Types.CBoundingBox* hau(Crafty.Types.CBoundingBox* self)
	{
		return self;
	}

	internal static unsafe Crafty.Types.CColor3* haw(Crafty.Types.CColor3* self)
	{
		return self;
	}

	/// <summary>
	/// Sets every CLight field that the accessors above read. Offsets 0 and 1 get byte 1, offset 4
	/// gets type value 1, the vectors at offsets 8 and 44 get zero, and those at 20 and 32 get (1,
	/// 1, 1). The vector at 56 gets (0, 0, -1). Offset 68 and the floats at 72 to 92 get 1, 0, 0,
	/// 45, 0 and 0 in that order.
	/// </summary>
	internal static unsafe Crafty.Types.CLight* hbg(Crafty.Types.CLight* self)
	{
		*(byte*)self = 1;
		*((byte*)self + 1) = 1;
		*(int*)((byte*)self + 4) = 1;
		*(float*)((byte*)self + 8) = 0f;
		*(float*)((byte*)self + 12) = 0f;
		*(float*)((byte*)self + 16) = 0f;
		*(float*)((byte*)self + 20) = 1f;
		*(float*)((byte*)self + 24) = 1f;
		*(float*)((byte*)self + 28) = 1f;
		*(float*)((byte*)self + 32) = 1f;
		*(float*)((byte*)self + 36) = 1f;
		*(float*)((byte*)self + 40) = 1f;
		*(float*)((byte*)self + 44) = 0f;
		*(float*)((byte*)self + 48) = 0f;
		*(float*)((byte*)self + 52) = 0f;
		*(float*)((byte*)self + 56) = 0f;
		*(float*)((byte*)self + 60) = 0f;
		*(float*)((byte*)self + 64) = -1f;
		*(float*)((byte*)self + 68) = 0f;
		*(float*)((byte*)self + 72) = 1f;
		*(float*)((byte*)self + 76) = 0f;
		*(float*)((byte*)self + 80) = 0f;
		*(float*)((byte*)self + 84) = 45f;
		*(float*)((byte*)self + 88) = 0f;
		*(float*)((byte*)self + 92) = 0f;
		return self;
	}

	internal static unsafe Crafty.Engine.CMaterialManager* igr(Crafty.Types.CMaterial* self)
	{
		return (Crafty.Engine.CMaterialManager*)(*(int*)((byte*)self + 60));
	}

	/// <summary>
	/// igs and igt read option bytes 52 and 53. igu and igv write the polygon counts at offsets 80
	/// and 84 as raw ints.
	/// </summary>
	internal static unsafe byte igs(Crafty.Engine.COptions* self)
	{
		return *((byte*)self + 52);
	}

	internal static unsafe byte igt(Crafty.Engine.COptions* self)
	{
		return *((byte*)self + 53);
	}

	internal static unsafe void igu(Crafty.Engine.COptions* self, uint uiWorldPolygons)
	{
		*(int*)((byte*)self + 80) = (int)uiWorldPolygons;
	}

	internal static unsafe void igv(Crafty.Engine.COptions* self, uint uiModelPolygons)
	{
		*(int*)((byte*)self + 84) = (int)uiModelPolygons;
	}

	/// <summary>
	/// Writes the flag byte at offset 20 of the light manager directly; nothing else is updated.
	/// </summary>
	internal static unsafe void igw(Crafty.Engine.CLightManager* self, byte bActive)
	{
		*((byte*)self + 20) = bActive;
	}

	/// <summary>
	/// Copies a 3-byte colour into the font factory at offsets 48 to 50, the same byte order as hcm
	/// uses.
	/// </summary>
	internal static unsafe void igy(Crafty.Engine.Fonts.CFontFactory* self, Crafty.Types.CColor3* DefaultColor)
	{
		*((byte*)self + 48) = *(byte*)DefaultColor;
		*((byte*)self + 48 + 1) = *((byte*)DefaultColor + 1);
		*((byte*)self + 48 + 2) = *((byte*)DefaultColor + 2);
	}

	/// <summary>
	/// Copies the three ints of a mesh index field by field and returns self, which makes
	/// CMeshIndex 12 bytes. The amz helpers rely on that size when they divide by 12.
	/// </summary>
	[SpecialName]
	internal static unsafe Crafty.Primitives.CMeshIndex* ihb(Crafty.Primitives.CMeshIndex* self, Crafty.Primitives.CMeshIndex* Index)
	{
		*(int*)self = *(int*)Index;
		*(int*)((byte*)self + 4) = *(int*)((byte*)Index + 4);
		*(int*)((byte*)self + 8) = *(int*)((byte*)Index + 8);
		return self;
	}

	internal static unsafe void ihc(Crafty.Primitives.CMeshIndex* self)
	{
	}

	internal static unsafe Crafty.Collections.ana* ihi(Crafty.Collections.ana* self)
	{
		return self;
	}

	internal static unsafe Crafty.Collections.anc* iho(Crafty.Collections.anc* self)
	{
		return self;
	}

	/// <summary>
	/// Passes the pointer stored at offset 4 of the body part to qel; the part's other fields are
	/// left as they are.
	/// </summary>
	internal static unsafe void ihp(Crafty.Objects.CModelInstance.SBodyPart* self)
	{
		Module1.qel((void*)(*(int*)((byte*)self + 4)));
	}

	/// <summary>
	/// Writes the ambient colour into bytes 47, 48 and 49 of the model instance. The bounding box
	/// that iht returns starts at offset 56.
	/// </summary>
	internal static unsafe void ihs(Crafty.Objects.CModelInstance* self, Crafty.Types.CColor3* AmbientColor)
	{
		*((byte*)self + 47) = *(byte*)AmbientColor;
		*((byte*)self + 47 + 1) = *((byte*)AmbientColor + 1);
		*((byte*)self + 47 + 2) = *((byte*)AmbientColor + 2);
	}

	internal static unsafe Crafty.Types.CBoundingBox* iht(Crafty.Objects.CModelInstance* self)
	{
		return (Crafty.Types.CBoundingBox*)((byte*)self + 56);
	}

	/// <summary>
	/// Returns 1 when the int at offset 184 is non-zero and 0 when it is zero.
	/// </summary>
	internal static unsafe byte iib(Crafty.Engine.CMBEngine* self)
	{
		byte result;

		if (*(int*)((byte*)self + 184) == 0)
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
	/// Returns 1 when the start pointer at offset 8 is null or the span up to the end pointer at
	/// offset 12 holds no whole 12-byte entry. For example, start 0x1000 and end 0x1024 give 36 /
	/// 12 = 3 entries, so the result is 0.
	/// </summary>
	internal static unsafe byte iii(Crafty.Collections.amz* self)
	{
		uint first = (uint)(*(int*)((byte*)self + 8));

		if (first == 0U || (*(int*)((byte*)self + 12) - (int)first) / 12 == 0)
		{
			return 1;
		}
		return 0;
	}

	/// <summary>
	/// Counts whole 12-byte entries between start and end, and gives 0 when the start pointer is
	/// null. Any bytes past the last whole entry are dropped by the integer division.
	/// </summary>
	internal static unsafe uint iij(Crafty.Collections.amz* self)
	{
		int result;
		uint first = (uint)(*(int*)((byte*)self + 8));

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
	/// The amz forwarders from here on pass the embedded std.aoc at offset 4. That makes aoc's
	/// words at its own offsets 4 and 8 the same words as the start and end that amz reads at 8 and
	/// 12.
	/// </summary>
	internal static unsafe void iik(Crafty.Collections.amz* self, Crafty.Primitives.CMeshIndex* Item)
	{
		ijw((std.aoc*)((byte*)self + 4), Item);
	}

	internal static unsafe void iin(Crafty.Collections.amz* self)
	{
		ijy((std.aoc*)((byte*)self + 4));
	}

	/// <summary>
	/// Returns the address start + index * 12, so index 2 gives start + 24. The handler is called
	/// first when storage is null or the index is at or past the count. qrd and iis use the same
	/// check and the same address.
	/// </summary>
	internal static unsafe Crafty.Primitives.CMeshIndex* iio(Crafty.Collections.amz* self, uint uiIndex)
	{
		uint first = (uint)(*(int*)((byte*)self + 8));

		if (first == 0U || uiIndex >= (uint)((*(int*)((byte*)self + 12) - (int)first) / 12))
		{
			Module1._invalid_parameter_noinfo();
		}

		return (Crafty.Primitives.CMeshIndex*)((int)(uiIndex * 12U) + *(int*)((byte*)self + 8));
	}

	internal static unsafe Crafty.Primitives.CMeshIndex* qrd(Crafty.Collections.amz* self, uint uiIndex)
	{
		uint first = (uint)(*(int*)((byte*)self + 8));

		if (first == 0U || uiIndex >= (uint)((*(int*)((byte*)self + 12) - (int)first) / 12))
		{
			Module1._invalid_parameter_noinfo();
		}

		return (Crafty.Primitives.CMeshIndex*)((int)(uiIndex * 12U) + *(int*)((byte*)self + 8));
	}

	/// <summary>
	/// Returns the start pointer after two checks: start must not lie past end, and it must lie
	/// strictly before end. An empty span, including null start and end, fails the second check and
	/// calls the handler. qre is the same.
	/// </summary>
	internal static unsafe Crafty.Primitives.CMeshIndex* iip(Crafty.Collections.amz* self)
	{
		Crafty.Primitives.CMeshIndex* ptr = (Crafty.Primitives.CMeshIndex*)(*(int*)((byte*)self + 8));

		if (!((uint)ptr <= (uint)(*(int*)((byte*)self + 12))))
		{
			Module1._invalid_parameter_noinfo();
		}
		if (!((uint)ptr < (uint)(*(int*)((byte*)self + 12))))
		{
			Module1._invalid_parameter_noinfo();
		}
		return ptr;
	}

	internal static unsafe Crafty.Primitives.CMeshIndex* qre(Crafty.Collections.amz* self)
	{
		Crafty.Primitives.CMeshIndex* ptr = (Crafty.Primitives.CMeshIndex*)(*(int*)((byte*)self + 8));

		if (!((uint)ptr <= (uint)(*(int*)((byte*)self + 12))))
		{
			Module1._invalid_parameter_noinfo();
		}
		if (!((uint)ptr < (uint)(*(int*)((byte*)self + 12))))
		{
			Module1._invalid_parameter_noinfo();
		}
		return ptr;
	}

	internal static unsafe Crafty.Primitives.CMeshIndex* iiq(Crafty.Collections.amz* self)
	{
		return ijv((std.aoc*)((byte*)self + 4));
	}

	internal static unsafe Crafty.Primitives.CMeshIndex* qrf(Crafty.Collections.amz* self)
	{
		return qrm((std.aoc*)((byte*)self + 4));
	}

	/// <summary>
	/// Forwards the requested capacity to ijo for the embedded aoc; no count or pointer is changed
	/// here.
	/// </summary>
	internal static unsafe void iir(Crafty.Collections.amz* self, uint uiCapacity)
	{
		ijo((std.aoc*)((byte*)self + 4), uiCapacity);
	}

	internal static unsafe Crafty.Primitives.CMeshIndex* iis(Crafty.Collections.amz* self, uint uiIndex)
	{
		uint first = (uint)(*(int*)((byte*)self + 8));

		if (first == 0U || uiIndex >= (uint)((*(int*)((byte*)self + 12) - (int)first) / 12))
		{
			Module1._invalid_parameter_noinfo();
		}

		return (Crafty.Primitives.CMeshIndex*)((int)(uiIndex * 12U) + *(int*)((byte*)self + 8));
	}

	internal static unsafe void iit(Crafty.Collections.ana* self)
	{
	}

	/// <summary>
	/// Zeroes the three words at offsets 4, 8 and 12. Seen through amz, a null start means iii
	/// reports empty and iij reports 0 right after.
	/// </summary>
	internal static unsafe std.aoc* iiu(std.aoc* self)
	{
		*(int*)((byte*)self + 4) = 0;
		*(int*)((byte*)self + 8) = 0;
		*(int*)((byte*)self + 12) = 0;
		return self;
	}
}

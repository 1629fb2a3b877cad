/*
 * Manages a 32-bit growable array of 16-byte CPoint records through raw pointers, and adds small
 * helpers for vectors, matrices, object-type queries and one-pointer interface holders. The array
 * keeps its begin, end and capacity-end addresses at bytes 4, 8 and 12 of a bvf. mpf sets these
 * up, mpe moves end and mpg releases them, while the count, access and iterator helpers only read
 * them. Iterators (bvj, bus) store the owning container at byte 0 and the element address at byte
 * 4. Comparing or subtracting two of them requires both to name the same non-null container. Range
 * or container errors go to _invalid_parameter_noinfo.
 */
using System.Runtime.InteropServices;

using Crafty.Objects;

using ATL;

using std;

#pragma warning disable

internal partial class Module1
{
	/// <summary>
	/// Gives the element count as (end − begin) &gt;&gt; 4, because each CPoint takes 16 bytes. A
	/// null begin means no buffer and gives 0. For example, begin 0x1000 and end 0x1030 give 0x30
	/// &gt;&gt; 4 = 3.
	/// </summary>
	internal unsafe static uint mox(bvf* self)
	{
		if (*(int*)((byte*)self + 4) == 0)
		{
			return 0;
		}
		return (uint)(*(int*)((byte*)self + 8) - *(int*)((byte*)self + 4) >> 4);
	}

	/// <summary>
	/// Returns true when no buffer exists or when begin equals end, using the same byte difference
	/// as mox.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool moy(bvf* self)
	{
		if (*(int*)((byte*)self + 4) == 0 || (*(int*)((byte*)self + 8) - *(int*)((byte*)self + 4) >> 4) == 0)
		{
			return true;
		}
		else
		{
			return false;
		}
	}

	/// <summary>
	/// Indexed access. _Pos must be below the element count, or _invalid_parameter_noinfo is
	/// called. The address is begin + _Pos × 16, so _Pos 2 on begin 0x1000 gives 0x1020.
	/// </summary>
	internal unsafe static CPTSObject.CPoint* moz(bvf* self, uint _Pos)
	{
		if (*(int*)((byte*)self + 4) == 0 || (_Pos >= (uint)(*(int*)((byte*)self + 8) - *(int*)((byte*)self + 4) >> 4)))
		{
			_invalid_parameter_noinfo();
		}
		return (CPTSObject.CPoint*)((int)(_Pos * 16u) + *(int*)((byte*)self + 4));
	}

	/// <summary>
	/// Has the same body as moz, so the two must change together.
	/// </summary>
	internal unsafe static CPTSObject.CPoint* qwo(bvf* self, uint _Pos)
	{
		if (*(int*)((byte*)self + 4) == 0 || (_Pos >= (uint)(*(int*)((byte*)self + 8) - *(int*)((byte*)self + 4) >> 4)))
		{
			_invalid_parameter_noinfo();
		}
		return (CPTSObject.CPoint*)((int)(_Pos * 16u) + *(int*)((byte*)self + 4));
	}

	/// <summary>
	/// Returns the first element. The first check catches begin lying past end, and the second
	/// catches an empty array (begin == end), so callers need at least one element.
	/// </summary>
	internal unsafe static CPTSObject.CPoint* mpa(bvf* self)
	{
		CPTSObject.CPoint* first = (CPTSObject.CPoint*)(*(int*)((byte*)self + 4));
		if ((uint)first > (uint)(*(int*)((byte*)self + 8)))
		{
			_invalid_parameter_noinfo();
		}
		if ((uint)first >= (uint)(*(int*)((byte*)self + 8)))
		{
			_invalid_parameter_noinfo();
		}
		return first;
	}

	/// <summary>
	/// Same checks and result as mpa.
	/// </summary>
	internal unsafe static CPTSObject.CPoint* qwp(bvf* self)
	{
		CPTSObject.CPoint* first = (CPTSObject.CPoint*)(*(int*)((byte*)self + 4));
		if ((uint)first > (uint)(*(int*)((byte*)self + 8)))
		{
			_invalid_parameter_noinfo();
		}
		if ((uint)first >= (uint)(*(int*)((byte*)self + 8)))
		{
			_invalid_parameter_noinfo();
		}
		return first;
	}

	/// <summary>
	/// Shrinks the used range to start at begin. After checking begin ≤ end, it passes the range to
	/// mqj and stores whatever pointer mqj returns as the new end. Nothing is called when begin
	/// already equals end, and the capacity end at byte 12 is never touched.
	/// </summary>
	internal unsafe static void mpe(bvf* self)
	{
		CPTSObject.CPoint* last = (CPTSObject.CPoint*)(*(int*)((byte*)self + 8));
		if ((uint)(*(int*)((byte*)self + 4)) > (uint)last)
		{
			_invalid_parameter_noinfo();
		}
		CPTSObject.CPoint* first = (CPTSObject.CPoint*)(*(int*)((byte*)self + 4));
		if ((uint)first > (uint)(*(int*)((byte*)self + 8)))
		{
			_invalid_parameter_noinfo();
		}
		if (first != last)
		{
			*(int*)((byte*)self + 8) = (int)mqj(last, (CPTSObject.CPoint*)(*(int*)((byte*)self + 8)), first);
		}
	}

	/// <summary>
	/// Reserves room for _Capacity elements. All three pointers are zeroed first, so the array
	/// reads as empty even when nothing is allocated. A zero capacity returns false without
	/// allocating. Above 268435455, the largest count whose size × 16 fits in 32 bits, mpq runs
	/// before mps. On success begin and end both point at the buffer and capacity end is buffer +
	/// _Capacity × 16; for example, 4 elements at 0x2000 end at 0x2040.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mpf(bvf* self, uint _Capacity)
	{
		*(int*)((byte*)self + 4) = 0;
		*(int*)((byte*)self + 8) = 0;
		*(int*)((byte*)self + 12) = 0;
		if (_Capacity == 0)
		{
			return false;
		}
		if (_Capacity > 268435455)
		{
			mpq();
		}
		CPTSObject.CPoint* buffer = mps((bvg*)self, _Capacity);
		*(int*)((byte*)self + 4) = (int)buffer;
		*(int*)((byte*)self + 8) = (int)buffer;
		*(int*)((byte*)self + 12) = (int)_Capacity * 16 + (int)buffer;
		return true;
	}

	/// <summary>
	/// Frees the buffer only if begin is non-null, then zeroes all three pointers. Afterwards mox
	/// and mpl report 0 and a repeated call frees nothing.
	/// </summary>
	internal unsafe static void mpg(bvf* self)
	{
		CPTSObject.CPoint* first = (CPTSObject.CPoint*)(*(int*)((byte*)self + 4));
		if (first != null)
		{
			delete((void*)first);
		}
		*(int*)((byte*)self + 4) = 0;
		*(int*)((byte*)self + 8) = 0;
		*(int*)((byte*)self + 12) = 0;
	}

	/// <summary>
	/// Returns self unchanged; _Al is not read.
	/// </summary>
	internal unsafe static bvi* mph(bvi* self, bvg* _Al)
	{
		return self;
	}

	internal unsafe static bvg* mpi(bvg* self)
	{
		return self;
	}

	/// <summary>
	/// Both mpi overloads return self and ignore everything else.
	/// </summary>
	internal unsafe static bvg* mpi(bvg* self, bvg* other)
	{
		return self;
	}

	/// <summary>
	/// Iterator inequality. Both iterators must name the same non-null container at byte 0, or
	/// _invalid_parameter_noinfo is called. The result is true when the element addresses at byte 4
	/// differ.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mpk(bvj* self, bvj* _Right)
	{
		int container = *(int*)self;
		if (container == 0 || container != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		if (*(int*)((byte*)self + 4) == *(int*)((byte*)_Right + 4))
		{
			return false;
		}
		return true;
	}

	/// <summary>
	/// Gives capacity in elements as (capacity end − begin) &gt;&gt; 4, or 0 with no buffer. Right
	/// after mpf(4) this is 4 while mox is 0.
	/// </summary>
	internal unsafe static uint mpl(bvf* self)
	{
		if (*(int*)((byte*)self + 4) == 0)
		{
			return 0;
		}
		return (uint)(*(int*)((byte*)self + 12) - *(int*)((byte*)self + 4) >> 4);
	}

	/// <summary>
	/// Builds a begin iterator in result with container self and element begin. The container slot
	/// is cleared before the begin ≤ end check, so it holds 0 until that check has been passed.
	/// </summary>
	internal unsafe static bvj* mov(bvf* self, bvj* result)
	{
		CPTSObject.CPoint* first = (CPTSObject.CPoint*)(*(int*)((byte*)self + 4));
		*(int*)result = 0;
		if ((uint)first > (uint)(*(int*)((byte*)self + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)result = (int)self;
		*(int*)((byte*)result + 4) = (int)first;
		return result;
	}

	/// <summary>
	/// Builds an end iterator with the same pattern as mov, pointing at end instead of begin.
	/// </summary>
	internal unsafe static bvj* mow(bvf* self, bvj* result)
	{
		CPTSObject.CPoint* last = (CPTSObject.CPoint*)(*(int*)((byte*)self + 8));
		*(int*)result = 0;
		if ((uint)(*(int*)((byte*)self + 4)) > (uint)last)
		{
			_invalid_parameter_noinfo();
		}
		*(int*)result = (int)self;
		*(int*)((byte*)result + 4) = (int)last;
		return result;
	}

	/// <summary>
	/// Maximum element count, equal to the limit mpf checks before allocating.
	/// </summary>
	internal unsafe static uint mpm(bvf* self)
	{
		return 268435455u;
	}

	/// <summary>
	/// The body is empty, so the array and the given range are left untouched.
	/// </summary>
	internal unsafe static void mpo(bvf* self, CPTSObject.CPoint* _First, CPTSObject.CPoint* _Last)
	{
	}

	/// <summary>
	/// Frees _Ptr through delete; the count argument is ignored.
	/// </summary>
	internal unsafe static void mpr(bvg* self, CPTSObject.CPoint* _Ptr, uint __unnamed_001)
	{
		delete((void*)_Ptr);
	}

	/// <summary>
	/// Builds an iterator for _Ptr inside _Pvector. _Pvector must be non-null and _Ptr must lie
	/// from its begin up to and including its end, so a one-past-the-end position is accepted.
	/// </summary>
	internal unsafe static bus* mpt(bus* self, CPTSObject.CPoint* _Ptr, _Container_base* _Pvector)
	{
		*(int*)self = 0;
		if (_Pvector == null || (uint)(*(int*)((byte*)_Pvector + 4)) > (uint)_Ptr || (uint)_Ptr > (uint)(*(int*)((byte*)_Pvector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)self = (int)_Pvector;
		*(int*)((byte*)self + 4) = (int)_Ptr;
		return self;
	}

	/// <summary>
	/// Iterator equality, with the same same-container rule as mpk.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mpz(bvj* self, bvj* _Right)
	{
		int container = *(int*)self;
		if (container == 0 || container != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		if (*(int*)((byte*)self + 4) != *(int*)((byte*)_Right + 4))
		{
			return false;
		}
		return true;
	}

	/// <summary>
	/// Returns the same element limit as mpm.
	/// </summary>
	internal unsafe static uint mqb(bvg* self)
	{
		return 268435455u;
	}

	/// <summary>
	/// Gives the distance in elements between two iterators of one container. The byte difference
	/// is shifted arithmetically, so it is negative when self precedes _Right; for example, 0x1040
	/// − 0x1010 = 0x30 gives 3.
	/// </summary>
	internal unsafe static int mpv(bus* self, bvj* _Right)
	{
		int container = *(int*)self;
		if (container == 0 || container != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return *(int*)((byte*)self + 4) - *(int*)((byte*)_Right + 4) >> 4;
	}

	/// <summary>
	/// Does the same as mpt, but fills a bvj.
	/// </summary>
	internal unsafe static bvj* mqe(bvj* self, CPTSObject.CPoint* _Ptr, _Container_base* _Pvector)
	{
		*(int*)self = 0;
		if (_Pvector == null || (uint)(*(int*)((byte*)_Pvector + 4)) > (uint)_Ptr || (uint)_Ptr > (uint)(*(int*)((byte*)_Pvector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)self = (int)_Pvector;
		*(int*)((byte*)self + 4) = (int)_Ptr;
		return self;
	}

	/// <summary>
	/// Copies a CPoint field by field: single bytes at offsets 0–2, then floats at 4, 8 and 12.
	/// Byte 3 is not copied. Returns self so calls can be chained.
	/// </summary>
	internal unsafe static CPTSObject.CPoint* mnz(CPTSObject.CPoint* self, CPTSObject.CPoint* other)
	{
		*(byte*)self = *(byte*)other;
		*(byte*)((byte*)self + 1) = *(byte*)((byte*)other + 1);
		*(byte*)((byte*)self + 2) = *(byte*)((byte*)other + 2);
		*(float*)((byte*)self + 4) = *(float*)((byte*)other + 4);
		*(float*)((byte*)self + 4 + 4) = *(float*)((byte*)other + 4 + 4);
		*(float*)((byte*)self + 4 + 8) = *(float*)((byte*)other + 4 + 8);
		return self;
	}

	/// <summary>
	/// Sets the single 32-bit slot to 0.
	/// </summary>
	internal unsafe static bvk* mqg(bvk* self)
	{
		*(int*)self = 0;
		return self;
	}

	/// <summary>
	/// Same same-container check and element distance as mpv.
	/// </summary>
	internal unsafe static int mpy(bvj* self, bvj* _Right)
	{
		int container = *(int*)self;
		if (container == 0 || container != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return *(int*)((byte*)self + 4) - *(int*)((byte*)_Right + 4) >> 4;
	}

	internal unsafe static void mqk(CPTSObject.CPoint* _First, CPTSObject.CPoint* _Last, bvg* _Al)
	{
	}

	/// <summary>
	/// Reads the element address stored in the iterator slot.
	/// </summary>
	internal unsafe static CPTSObject.CPoint* mqq(CPTSObject.CPoint** _It)
	{
		return (CPTSObject.CPoint*)(*(int*)_It);
	}

	internal unsafe static random_access_iterator_tag* mqr(random_access_iterator_tag* self, CPTSObject.CPoint** first, CPTSObject.CPoint** last)
	{
		return self;
	}

	/// <summary>
	/// Returns a default tag value without reading first or last.
	/// </summary>
	internal unsafe static _Nonscalar_ptr_iterator_tag mqs(CPTSObject.CPoint** first, CPTSObject.CPoint** last)
	{
		return default(_Nonscalar_ptr_iterator_tag);
	}

	/// <summary>
	/// Neither mqk overload does anything with the range.
	/// </summary>
	internal unsafe static void mqk(CPTSObject.CPoint* _First, CPTSObject.CPoint* _Last, bvg* _Al, _Nonscalar_ptr_iterator_tag __unnamed_003)
	{
	}

	internal unsafe static _Undefined_move_tag mqx(CPTSObject.CPoint** iterator)
	{
		return default(_Undefined_move_tag);
	}

	/// <summary>
	/// Forwards to mre to copy _Val into _Ptr; self is unused.
	/// </summary>
	internal unsafe static void mqz(bvg* self, CPTSObject.CPoint* _Ptr, CPTSObject.CPoint* _Val)
	{
		mre(_Ptr, _Val);
	}

	internal unsafe static void mra(bvg* self, CPTSObject.CPoint* _Ptr)
	{
	}

	internal unsafe static CPTSObject.CPoint* mqq(CPTSObject.CPoint** _It, _Unchanged_checked_iterator_base_type_tag __unnamed_001)
	{
		return (CPTSObject.CPoint*)(*(int*)_It);
	}

	/// <summary>
	/// Copies a CPoint into the storage at _Ptr and skips a null _Ptr. If the copy throws, the
	/// placement-form delete is called on that same address and the exception is rethrown.
	/// </summary>
	internal unsafe static void mre(CPTSObject.CPoint* _Ptr, CPTSObject.CPoint* _Val)
	{
		CPTSObject.CPoint* placement = _Ptr;
		try
		{
			if (_Ptr == null)
			{
				return;
			}
			*(byte*)_Ptr = *(byte*)_Val;
			*(byte*)((byte*)_Ptr + 1) = *(byte*)((byte*)_Val + 1);
			*(byte*)((byte*)_Ptr + 2) = *(byte*)((byte*)_Val + 2);
			*(float*)((byte*)_Ptr + 4) = *(float*)((byte*)_Val + 4);
			*(float*)((byte*)_Ptr + 4 + 4) = *(float*)((byte*)_Val + 4 + 4);
			*(float*)((byte*)_Ptr + 4 + 8) = *(float*)((byte*)_Val + 4 + 8);
		}
		catch
		{
			delete((void*)placement, (void*)placement);
			throw;
		}
	}

	internal unsafe static void mrf(CPTSObject.CPoint* _Ptr)
	{
	}

	/// <summary>
	/// Fills a CVector3 from three consecutive floats, so Components must hold at least three
	/// values.
	/// </summary>
	internal unsafe static Crafty.Types.CVector3* has(Crafty.Types.CVector3* self, float* Components)
	{
		*(float*)self = *Components;
		*(float*)((byte*)self + 4) = *(float*)((byte*)Components + 4);
		*(float*)((byte*)self + 8) = *(float*)((byte*)Components + 8);
		return self;
	}

	/// <summary>
	/// Returns the RMF type constant without reading self; mrs gives the same value for the object
	/// itself.
	/// </summary>
	internal unsafe static EObjectType mrk(CRMFObject.CRMFObjectInfo* self)
	{
		return EObjectType.RMF;
	}

	/// <summary>
	/// mrn and mro return 1 and mrp and mrq return 0, each ignoring self.
	/// </summary>
	internal unsafe static byte mrn(CRMFObject.CRMFObjectInfo* self)
	{
		return 1;
	}

	internal unsafe static byte mro(CRMFObject.CRMFObjectInfo* self)
	{
		return 1;
	}

	internal unsafe static byte mrp(CRMFObject.CRMFObjectInfo* self)
	{
		return 0;
	}

	internal unsafe static byte mrq(CRMFObject.CRMFObjectInfo* self)
	{
		return 0;
	}

	internal unsafe static EObjectType mrs(CRMFObject* self)
	{
		return EObjectType.RMF;
	}

	/// <summary>
	/// Stores into a row-major 4×4 float matrix at index row × 4 + column, times 4 bytes; row 2,
	/// column 3 writes byte 44. Row and column are not bounds-checked, so both must be below 4.
	/// </summary>
	internal unsafe static void msj(Crafty.Types.CMatrix44* self, uint uiRow, uint uiColumn, float fValue)
	{
		*(float*)((int)((uiRow * 4u + uiColumn) * 4u) + (byte*)self) = fValue;
	}

	/// <summary>
	/// Returns the address of the member at byte 32 of the manager, not a copy.
	/// </summary>
	internal unsafe static Crafty.Engine.CMaterials* msk(Crafty.Engine.CMaterialManager* self)
	{
		return (Crafty.Engine.CMaterials*)((byte*)self + 32);
	}

	/// <summary>
	/// Returns the address at byte 8 of the reader; msn does the same for byte 16.
	/// </summary>
	internal unsafe static bwm* msm(CSKPReader* self)
	{
		return (bwm*)((byte*)self + 8);
	}

	internal unsafe static bwn* msn(CSKPReader* self)
	{
		return (bwn*)((byte*)self + 16);
	}

	/// <summary>
	/// SKP counterparts of the RMF helpers: msp and msx return SKP, mss and mst return 1, and msu
	/// and msv return 0.
	/// </summary>
	internal unsafe static EObjectType msp(CSKPObject.CSKPObjectInfo* self)
	{
		return EObjectType.SKP;
	}

	internal unsafe static byte mss(CSKPObject.CSKPObjectInfo* self)
	{
		return 1;
	}

	internal unsafe static byte mst(CSKPObject.CSKPObjectInfo* self)
	{
		return 1;
	}

	internal unsafe static byte msu(CSKPObject.CSKPObjectInfo* self)
	{
		return 0;
	}

	internal unsafe static byte msv(CSKPObject.CSKPObjectInfo* self)
	{
		return 0;
	}

	internal unsafe static EObjectType msx(CSKPObject* self)
	{
		return EObjectType.SKP;
	}

	/// <summary>
	/// Each holder type from here on keeps one interface pointer in its first 32 bits. These init
	/// functions set it to 0 so the holder starts out null.
	/// </summary>
	internal unsafe static bwm* mui(bwm* self)
	{
		*(int*)self = 0;
		return self;
	}

	/// <summary>
	/// Returns the slot's own address, so a callee can write a new interface pointer into it.
	/// </summary>
	internal unsafe static ISkpApplication** muk(bxg* self)
	{
		return (ISkpApplication**)self;
	}

	/// <summary>
	/// Reads the stored pointer and returns it typed as bxh*.
	/// </summary>
	internal unsafe static bxh* mul(bxg* self)
	{
		return (bxh*)(*(int*)self);
	}

	/// <summary>
	/// True only when the stored pointer is exactly pT.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mum(bxg* self, ISkpApplication* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return false;
		}
		return true;
	}

	internal unsafe static bwo* mun(bwo* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpTextureWriter** mup(bxi* self)
	{
		return (ISkpTextureWriter**)self;
	}

	internal unsafe static bxj* muq(bxi* self)
	{
		return (bxj*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mur(bxi* self, ISkpTextureWriter* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return false;
		}
		return true;
	}

	internal unsafe static bwn* mus(bwn* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpCorrectPerspective* muu(bxk* self)
	{
		return (ISkpCorrectPerspective*)(*(int*)self);
	}

	internal unsafe static ISkpCorrectPerspective** muv(bxk* self)
	{
		return (ISkpCorrectPerspective**)self;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool muw(bxk* self, ISkpCorrectPerspective* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return false;
		}
		return true;
	}

	internal unsafe static bwp* mux(bwp* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpFileReader** muz(bxl* self)
	{
		return (ISkpFileReader**)self;
	}

	internal unsafe static bxm* mva(bxl* self)
	{
		return (bxm*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mvb(bxl* self, ISkpFileReader* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return false;
		}
		return true;
	}

	internal unsafe static bwq* mvc(bwq* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpDocument** mve(bxn* self)
	{
		return (ISkpDocument**)self;
	}

	internal unsafe static bxo* mvf(bxn* self)
	{
		return (bxo*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mvg(bxn* self, ISkpDocument* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return false;
		}
		return true;
	}

	internal unsafe static bwr* mvh(bwr* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpEntityProvider** mvj(bxp* self)
	{
		return (ISkpEntityProvider**)self;
	}

	internal unsafe static bxq* mvk(bxp* self)
	{
		return (bxq*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mvl(bxp* self, ISkpEntityProvider* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mvm(bxp* self, ISkpEntityProvider* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return false;
		}
		return true;
	}

	internal unsafe static bws* mvn(bws* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpMaterial** mvp(bxr* self)
	{
		return (ISkpMaterial**)self;
	}

	internal unsafe static bxs* mvq(bxr* self)
	{
		return (bxs*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mvr(bxr* self, ISkpMaterial* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return false;
		}
		return true;
	}

	internal unsafe static bwt* mvs(bwt* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpFaces** mvu(bxt* self)
	{
		return (ISkpFaces**)self;
	}

	internal unsafe static bxu* mvv(bxt* self)
	{
		return (bxu*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mvw(bxt* self, ISkpFaces* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bwu* mvx(bwu* self)
	{
		*(int*)self = 0;
		return self;
	}

	/// <summary>
	/// mvz and mwb both read the stored face pointer and differ only in the type returned.
	/// </summary>
	internal unsafe static ISkpFace* mvz(bxv* self)
	{
		return (ISkpFace*)(*(int*)self);
	}

	internal unsafe static ISkpFace** mwa(bxv* self)
	{
		return (ISkpFace**)self;
	}

	internal unsafe static bxw* mwb(bxv* self)
	{
		return (bxw*)(*(int*)self);
	}

	internal unsafe static bwv* mwc(bwv* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpPolygonMesh** mwe(bxx* self)
	{
		return (ISkpPolygonMesh**)self;
	}

	internal unsafe static bxy* mwf(bxx* self)
	{
		return (bxy*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mwg(bxx* self, ISkpPolygonMesh* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bww* mwh(bww* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpPoint3d** mwj(bxz* self)
	{
		return (ISkpPoint3d**)self;
	}

	internal unsafe static bya* mwk(bxz* self)
	{
		return (bya*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mwl(bxz* self, ISkpPoint3d* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bwx* mwm(bwx* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpVector3d** mwo(byb* self)
	{
		return (ISkpVector3d**)self;
	}

	internal unsafe static byc* mwp(byb* self)
	{
		return (byc*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mwq(byb* self, ISkpVector3d* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bwy* mwr(bwy* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpComponentInstances** mwt(byd* self)
	{
		return (ISkpComponentInstances**)self;
	}

	internal unsafe static bye* mwu(byd* self)
	{
		return (bye*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mwv(byd* self, ISkpComponentInstances* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bwz* mww(bwz* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpComponentInstance** mwy(byf* self)
	{
		return (ISkpComponentInstance**)self;
	}

	internal unsafe static byg* mwz(byf* self)
	{
		return (byg*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mxa(byf* self, ISkpComponentInstance* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bxa* mxb(bxa* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpTransform** mxd(byh* self)
	{
		return (ISkpTransform**)self;
	}

	internal unsafe static byi* mxe(byh* self)
	{
		return (byi*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mxf(byh* self, ISkpTransform* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bxb* mxg(bxb* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpComponentDefinition** mxi(byj* self)
	{
		return (ISkpComponentDefinition**)self;
	}

	internal unsafe static byk* mxj(byj* self)
	{
		return (byk*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mxk(byj* self, ISkpComponentDefinition* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bxc* mxl(bxc* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpGroups** mxn(byl* self)
	{
		return (ISkpGroups**)self;
	}

	internal unsafe static bym* mxo(byl* self)
	{
		return (bym*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mxp(byl* self, ISkpGroups* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bxd* mxq(bxd* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpGroup** mxs(byn* self)
	{
		return (ISkpGroup**)self;
	}

	internal unsafe static byo* mxt(byn* self)
	{
		return (byo*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mxu(byn* self, ISkpGroup* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bxe* mxv(bxe* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpImages** mxx(byp* self)
	{
		return (ISkpImages**)self;
	}

	internal unsafe static byq* mxy(byp* self)
	{
		return (byq*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mxz(byp* self, ISkpImages* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	internal unsafe static bxf* mya(bxf* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static ISkpImage** myc(byr* self)
	{
		return (ISkpImage**)self;
	}

	internal unsafe static bys* myd(byr* self)
	{
		return (bys*)(*(int*)self);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool mye(byr* self, ISkpImage* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return true;
		}
		return false;
	}

	/// <summary>
	/// myf through myr null the slots of further holder types; with a slot at 0, mum-style checks
	/// match only a null pT.
	/// </summary>
	internal unsafe static bxg* myf(bxg* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static bxi* myg(bxi* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static bxk* myh(bxk* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static bxl* myi(bxl* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static bxn* myj(bxn* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static bxp* myk(bxp* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static bxr* myl(bxr* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static bxt* mym(bxt* self)
	{
		*(int*)self = 0;
		return self;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool myn(bxt* self, ISkpFaces* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return false;
		}
		return true;
	}

	internal unsafe static bxv* myo(bxv* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal unsafe static bxx* myp(bxx* self)
	{
		*(int*)self = 0;
		return self;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool myq(bxx* self, ISkpPolygonMesh* pT)
	{
		if (*(int*)self != (int)pT)
		{
			return false;
		}
		return true;
	}

	/// <summary>
	/// Nulls the point holder's slot, the same as mwh does for bww.
	/// </summary>
	internal unsafe static bxz* myr(bxz* self)
	{
		*(int*)self = 0;
		return self;
	}
}

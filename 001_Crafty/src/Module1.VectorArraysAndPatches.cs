/*
 * Low-level helpers for growable arrays of CVector2 (8-byte) and CVector3 (12-byte) elements,
 * their checked iterators, a linked list and its nodes, and a few CPatch primitive members. Each
 * array is read through raw 4-byte offsets: the word at +4 points at the first element, +8 points
 * one past the last used element, and +12 points one past the reserved storage. Size is therefore
 * (end − start) divided by the element size, and capacity is (limit − start) divided the same way.
 * Iterators keep the owning container at +0 and an element pointer at +4. Construct or Allocate
 * must set up an array before the accessors run, and Tidy or Destroy free its block and zero all
 * three pointers. Failed bounds and ownership checks are reported through
 * _invalid_parameter_noinfo.
 */
using System.Runtime.InteropServices;

internal partial class Module1
{
    /// <summary>
    /// The CVector2 array sits at offset 4 inside aoh, so its start pointer is read at +8 and its
    /// end at +12. A null start or an index not below the count (end − start) &gt;&gt; 3 is
    /// reported. For example, 24 used bytes give 3 elements, so index 3 is rejected. The comparison
    /// is unsigned.
    /// </summary>
    internal static unsafe Crafty.Types.CVector2* ItemAtConst(Crafty.Collections.aoh* array, uint uiIndex) { Crafty.Types.CVector2* dataStart = *(Crafty.Types.CVector2**)((byte*)array + 4 + 4); if (dataStart == null || uiIndex >= (uint)(((int)*(Crafty.Types.CVector2**)((byte*)array + 4 + 8) - (int)dataStart) >> 3)) { _invalid_parameter_noinfo(); } return &dataStart[uiIndex]; }

    /// <summary>
    /// Returns the first element after two checks: start must not pass end, and start must be
    /// strictly below end. An empty array, where start equals end, therefore reaches the second
    /// report.
    /// </summary>
    internal static unsafe Crafty.Types.CVector2* Front(Crafty.Collections.aoh* array) { Crafty.Types.CVector2* p = *(Crafty.Types.CVector2**)((byte*)array + 4 + 4); if (p > *(Crafty.Types.CVector2**)((byte*)array + 4 + 8)) { _invalid_parameter_noinfo(); } if (p >= *(Crafty.Types.CVector2**)((byte*)array + 4 + 8)) { _invalid_parameter_noinfo(); } return p; }
    /// <summary>
    /// Runs the same two checks as Front for callers that only read the element.
    /// </summary>
    internal static unsafe Crafty.Types.CVector2* FrontConst(Crafty.Collections.aoh* array) { Crafty.Types.CVector2* p = *(Crafty.Types.CVector2**)((byte*)array + 4 + 4); if (p > *(Crafty.Types.CVector2**)((byte*)array + 4 + 8)) { _invalid_parameter_noinfo(); } if (p >= *(Crafty.Types.CVector2**)((byte*)array + 4 + 8)) { _invalid_parameter_noinfo(); } return p; }
    /// <summary>
    /// Back, BackConst and Reserve hand the array embedded at +4 to ohv, qyx and ohq, so their
    /// checks and growth live in those functions.
    /// </summary>
    internal static unsafe Crafty.Types.CVector2* Back(Crafty.Collections.aoh* array) { return ohv((std.apn*)((byte*)array + 4)); }
    internal static unsafe Crafty.Types.CVector2* BackConst(Crafty.Collections.aoh* array) { return qyx((std.apn*)((byte*)array + 4)); }
    /// <summary>
    /// The requested capacity is passed through unchanged to ohq.
    /// </summary>
    internal static unsafe void Reserve(Crafty.Collections.aoh* array, uint uiCapacity) { ohq((std.apn*)((byte*)array + 4), uiCapacity); }
    /// <summary>
    /// Uses the same layout and the same unsigned index check as ItemAtConst.
    /// </summary>
    internal static unsafe Crafty.Types.CVector2* ItemAt(Crafty.Collections.aoh* array, uint uiIndex) { Crafty.Types.CVector2* dataStart = *(Crafty.Types.CVector2**)((byte*)array + 4 + 4); if (dataStart == null || uiIndex >= (uint)(((int)*(Crafty.Types.CVector2**)((byte*)array + 4 + 8) - (int)dataStart) >> 3)) { _invalid_parameter_noinfo(); } return &dataStart[uiIndex]; }
    /// <summary>
    /// Has an empty body, so it frees nothing.
    /// </summary>
    internal static unsafe void Destroy(Crafty.Collections.aoi* array) { }
    /// <summary>
    /// Zeros start, end and limit, which leaves an array that Empty reports as empty, Capacity
    /// reports as 0, and Destroy can run on without deleting anything.
    /// </summary>
    internal static unsafe std.apn* Construct(std.apn* spanArray) { *(int*)((byte*)spanArray + 4) = 0; *(int*)((byte*)spanArray + 8) = 0; *(int*)((byte*)spanArray + 12) = 0; return spanArray; }
    /// <summary>
    /// Deletes the block only when start is non-null, then zeros all three pointers. A second call
    /// therefore sees null and deletes nothing.
    /// </summary>
    internal static unsafe void Destroy(std.apn* spanArray) { void* dataStart = *(void**)((byte*)spanArray + 4); if (dataStart != null) { delete(dataStart); } *(int*)((byte*)spanArray + 4) = 0; *(int*)((byte*)spanArray + 8) = 0; *(int*)((byte*)spanArray + 12) = 0; }
    /// <summary>
    /// Builds an iterator in the same layout that Construct uses for ame: the list goes at +0 and
    /// the node pointer the list keeps at +4 goes at +4.
    /// </summary>
    internal static unsafe std.amc.ame* HeadIterator(std.amc* list, std.amc.ame* p) { *(int*)((byte*)p + 4) = *(int*)((byte*)list + 4); *(std.amc**)p = list; return p; }
    /// <summary>
    /// The element count is the unsigned word at offset 8 of the list.
    /// </summary>
    internal static unsafe uint Size(std.amc* list) { return *(uint*)((byte*)list + 8); }
    /// <summary>
    /// Tests the same word that Size reads, so Empty is true exactly when Size returns 0.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool Empty(std.amc* list) { return *(int*)((byte*)list + 8) == 0; }
    internal static unsafe std.ccs* Construct(std.ccs* @this, std.ary* _Al) { return @this; }
    internal static unsafe std.ary* Construct(std.ary* @this) { return @this; }
    internal static unsafe std.ary* Construct(std.ary* @this, std.ary* _Al) { return @this; }
    /// <summary>
    /// Zeros the iterator's first word, reports a start that lies past finish, then records the
    /// container at +0 and the start pointer at +4.
    /// </summary>
    internal static unsafe std.amf* Begin(std.apm* vector3Array, std.amf* _Iter) { Crafty.Types.CVector3* pStart = *(Crafty.Types.CVector3**)((byte*)vector3Array + 4); *(int*)_Iter = 0; if (pStart > *(Crafty.Types.CVector3**)((byte*)vector3Array + 8)) { _invalid_parameter_noinfo(); } *(std.apm**)_Iter = vector3Array; *(Crafty.Types.CVector3**)((byte*)_Iter + 4) = pStart; return _Iter; }
    /// <summary>
    /// Applies the same check as Begin but stores the finish pointer, so Begin and End on an empty
    /// array hold equal pointers.
    /// </summary>
    internal static unsafe std.amf* End(std.apm* vector3Array, std.amf* _Iter) { Crafty.Types.CVector3* pFinish = *(Crafty.Types.CVector3**)((byte*)vector3Array + 8); *(int*)_Iter = 0; if (*(Crafty.Types.CVector3**)((byte*)vector3Array + 4) > pFinish) { _invalid_parameter_noinfo(); } *(std.apm**)_Iter = vector3Array; *(Crafty.Types.CVector3**)((byte*)_Iter + 4) = pFinish; return _Iter; }
    /// <summary>
    /// Returns true for an unallocated array (start null) or when fewer than 12 bytes are used. For
    /// example, 24 used bytes make 2 elements, so the array is not empty.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool Empty(std.apm* vector3Array) { int dataStart = *(int*)((byte*)vector3Array + 4); return dataStart == 0 || (*(int*)((byte*)vector3Array + 8) - dataStart) / 12 == 0; }
    /// <summary>
    /// The count is the byte span divided by 12. For example, 36 bytes give 3 elements, so
    /// positions 0 to 2 pass and 3 is reported.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* ItemAt(std.apm* vector3Array, uint _Pos) { Crafty.Types.CVector3* dataStart = *(Crafty.Types.CVector3**)((byte*)vector3Array + 4); if (dataStart == null || _Pos >= (uint)(((int)*(Crafty.Types.CVector3**)((byte*)vector3Array + 8) - (int)dataStart) / 12)) { _invalid_parameter_noinfo(); } return &dataStart[_Pos]; }
    /// <summary>
    /// Rejects an empty CVector3 array with the same start-before-end checks as the CVector2 Front.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* Front(std.apm* vector3Array) { Crafty.Types.CVector3* p = *(Crafty.Types.CVector3**)((byte*)vector3Array + 4); if (p > *(Crafty.Types.CVector3**)((byte*)vector3Array + 8)) { _invalid_parameter_noinfo(); } if (p >= *(Crafty.Types.CVector3**)((byte*)vector3Array + 8)) { _invalid_parameter_noinfo(); } return p; }
    internal static unsafe Crafty.Types.CVector3* FrontConst(std.apm* vector3Array) { Crafty.Types.CVector3* p = *(Crafty.Types.CVector3**)((byte*)vector3Array + 4); if (p > *(Crafty.Types.CVector3**)((byte*)vector3Array + 8)) { _invalid_parameter_noinfo(); } if (p >= *(Crafty.Types.CVector3**)((byte*)vector3Array + 8)) { _invalid_parameter_noinfo(); } return p; }
    /// <summary>
    /// Clears the array first, so a capacity of 0 returns false and leaves no block. A capacity
    /// above 357913941 goes to oiu before any allocation; that limit is the largest count whose
    /// size in bytes fits in 32 bits (357913941 × 12 = 4294967292). Otherwise the block comes from
    /// oiw, end starts equal to start (size 0), and the limit is start plus capacity × 12. For
    /// example, a capacity of 4 puts the limit 48 bytes past start.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool Allocate(std.apm* vector3Array, uint _Capacity) { *(int*)((byte*)vector3Array + 4) = 0; *(int*)((byte*)vector3Array + 8) = 0; *(int*)((byte*)vector3Array + 12) = 0; if (_Capacity == 0) { return (false); } if (_Capacity > 357913941) { oiu(); } Crafty.Types.CVector3* p = oiw((std.arg*)vector3Array, _Capacity); *(Crafty.Types.CVector3**)((byte*)vector3Array + 4) = p; *(Crafty.Types.CVector3**)((byte*)vector3Array + 8) = p; *(Crafty.Types.CVector3**)((byte*)vector3Array + 12) = (Crafty.Types.CVector3*)((byte*)p + (int)_Capacity * 12); return (true); }
    /// <summary>
    /// Frees the CVector3 block if one exists and zeros the pointers, which leaves the same state
    /// as Allocate with a capacity of 0.
    /// </summary>
    internal static unsafe void Tidy(std.apm* vector3Array) { void* dataStart = *(void**)((byte*)vector3Array + 4); if (dataStart != null) { delete(dataStart); } *(int*)((byte*)vector3Array + 4) = 0; *(int*)((byte*)vector3Array + 8) = 0; *(int*)((byte*)vector3Array + 12) = 0; }
    internal static unsafe std.cct* Construct(std.cct* @this, std.arg* _Al) { return @this; }
    internal static unsafe std.arg* Construct(std.arg* @this) { return @this; }
    internal static unsafe std.arg* Construct(std.arg* @this, std.arg* _Al) { return @this; }
    /// <summary>
    /// Works like the CVector3 Begin, but for CVector2 arrays and amg iterators.
    /// </summary>
    internal static unsafe std.amg* Begin(std.apn* spanArray, std.amg* _Iter) { Crafty.Types.CVector2* pStart = *(Crafty.Types.CVector2**)((byte*)spanArray + 4); *(int*)_Iter = 0; if (pStart > *(Crafty.Types.CVector2**)((byte*)spanArray + 8)) { _invalid_parameter_noinfo(); } *(std.apn**)_Iter = spanArray; *(Crafty.Types.CVector2**)((byte*)_Iter + 4) = pStart; return _Iter; }
    /// <summary>
    /// Stores the finish pointer after the same start-not-past-finish check.
    /// </summary>
    internal static unsafe std.amg* End(std.apn* spanArray, std.amg* _Iter) { Crafty.Types.CVector2* pFinish = *(Crafty.Types.CVector2**)((byte*)spanArray + 8); *(int*)_Iter = 0; if (*(Crafty.Types.CVector2**)((byte*)spanArray + 4) > pFinish) { _invalid_parameter_noinfo(); } *(std.apn**)_Iter = spanArray; *(Crafty.Types.CVector2**)((byte*)_Iter + 4) = pFinish; return _Iter; }
    /// <summary>
    /// The count is the byte span shifted right by 3. For example, 8 used bytes give 1 element, so
    /// the array is not empty.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool Empty(std.apn* spanArray) { int dataStart = *(int*)((byte*)spanArray + 4); return dataStart == 0 || ((*(int*)((byte*)spanArray + 8) - dataStart) >> 3) == 0; }
    /// <summary>
    /// Uses the same unsigned bounds check as ItemAtConst, but reads the array directly rather than
    /// at offset 4 inside aoh.
    /// </summary>
    internal static unsafe Crafty.Types.CVector2* ItemAt(std.apn* spanArray, uint _Pos) { Crafty.Types.CVector2* dataStart = *(Crafty.Types.CVector2**)((byte*)spanArray + 4); if (dataStart == null || _Pos >= (uint)(((int)*(Crafty.Types.CVector2**)((byte*)spanArray + 8) - (int)dataStart) >> 3)) { _invalid_parameter_noinfo(); } return &dataStart[_Pos]; }
    /// <summary>
    /// Reports an empty array instead of returning its start pointer.
    /// </summary>
    internal static unsafe Crafty.Types.CVector2* Front(std.apn* spanArray) { Crafty.Types.CVector2* p = *(Crafty.Types.CVector2**)((byte*)spanArray + 4); if (p > *(Crafty.Types.CVector2**)((byte*)spanArray + 8)) { _invalid_parameter_noinfo(); } if (p >= *(Crafty.Types.CVector2**)((byte*)spanArray + 8)) { _invalid_parameter_noinfo(); } return p; }
    internal static unsafe Crafty.Types.CVector2* FrontConst(std.apn* spanArray) { Crafty.Types.CVector2* p = *(Crafty.Types.CVector2**)((byte*)spanArray + 4); if (p > *(Crafty.Types.CVector2**)((byte*)spanArray + 8)) { _invalid_parameter_noinfo(); } if (p >= *(Crafty.Types.CVector2**)((byte*)spanArray + 8)) { _invalid_parameter_noinfo(); } return p; }
    /// <summary>
    /// Works like the CVector3 Allocate, with 8-byte elements: the limit is 536870911 (536870911 ×
    /// 8 = 4294967288), the overflow path is ojc, and the block comes from oje. For example, a
    /// capacity of 5 places the limit 40 bytes past start.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool Allocate(std.apn* spanArray, uint _Capacity) { *(int*)((byte*)spanArray + 4) = 0; *(int*)((byte*)spanArray + 8) = 0; *(int*)((byte*)spanArray + 12) = 0; if (_Capacity == 0) { return (false); } if (_Capacity > 536870911) { ojc(); } Crafty.Types.CVector2* p = oje((std.ari*)spanArray, _Capacity); *(Crafty.Types.CVector2**)((byte*)spanArray + 4) = p; *(Crafty.Types.CVector2**)((byte*)spanArray + 8) = p; *(Crafty.Types.CVector2**)((byte*)spanArray + 12) = (Crafty.Types.CVector2*)((byte*)p + (int)_Capacity * 8); return (true); }
    /// <summary>
    /// Frees the block and resets the pointers exactly as Destroy(std.apn*) does.
    /// </summary>
    internal static unsafe void Tidy(std.apn* spanArray) { void* dataStart = *(void**)((byte*)spanArray + 4); if (dataStart != null) { delete(dataStart); } *(int*)((byte*)spanArray + 4) = 0; *(int*)((byte*)spanArray + 8) = 0; *(int*)((byte*)spanArray + 12) = 0; }
    internal static unsafe std.ccu* Construct(std.ccu* @this, std.ari* _Al) { return @this; }
    internal static unsafe std.ari* Construct(std.ari* @this) { return @this; }
    internal static unsafe std.ari* Construct(std.ari* @this, std.ari* _Al) { return @this; }
    /// <summary>
    /// Both iterators must name the same non-null container at +0, otherwise the call is reported.
    /// Only their element pointers at +4 are then compared.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool NotEqual(std.apy* _Iter, std.apy* _Right) { void* parentCollection = *(void**)_Iter; if (parentCollection == null || parentCollection != *(void**)_Right) { _invalid_parameter_noinfo(); } return *(int*)((byte*)_Iter + 4) != *(int*)((byte*)_Right + 4); }
    /// <summary>
    /// Applies the same ownership rule to CVector2 iterators.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool NotEqual(std.apz* _Iter, std.apz* _Right) { void* parentCollection = *(void**)_Iter; if (parentCollection == null || parentCollection != *(void**)_Right) { _invalid_parameter_noinfo(); } return *(int*)((byte*)_Iter + 4) != *(int*)((byte*)_Right + 4); }
    /// <summary>
    /// Returns the address of the node's word at +4 rather than its value, so the caller can
    /// overwrite that link in place.
    /// </summary>
    internal static unsafe std.aqj._Node** PrevNode(std.aqj._Node* _Pnode) { return (std.aqj._Node**)((byte*)_Pnode + 4); }
    internal static unsafe std.ccv* Construct(std.ccv* @this, std.ary* _Al) { return @this; }
    /// <summary>
    /// Deletes the node; the count argument is not used.
    /// </summary>
    internal static unsafe void Deallocate(std.aqk* allocator, std.aqj._Node* _Ptr, uint __unnamed001) { delete((void*)_Ptr); }
    /// <summary>
    /// Has an empty body, so node storage is released only by Deallocate.
    /// </summary>
    internal static unsafe void Destroy(std.aqk* allocator, std.aqj._Node* _Ptr) { }
    /// <summary>
    /// Copies the node pointer into the slot when the slot is non-null. With a null slot, _Val is
    /// never read.
    /// </summary>
    internal static unsafe void Construct(std.arf* allocator, std.aqj._Node** _Ptr, std.aqj._Node** _Val) { if (_Ptr != null) { _Ptr[0] = _Val[0]; } }
    internal static unsafe void Destroy(std.arf* allocator, std.aqj._Node** _Ptr) { }
    /// <summary>
    /// Returns 0 when start is null, otherwise (limit − start) / 12. For example, a limit 60 bytes
    /// past start gives 5.
    /// </summary>
    internal static unsafe uint Capacity(std.apm* vector3Array) { int dataStart = *(int*)((byte*)vector3Array + 4); int iSizeIfNotNull; if (dataStart == 0) { iSizeIfNotNull = 0; } else { iSizeIfNotNull = (*(int*)((byte*)vector3Array + 12) - dataStart) / 12; } return ((uint)iSizeIfNotNull); }
    /// <summary>
    /// Fills an apy iterator with the same layout and check as the amf Begin.
    /// </summary>
    internal static unsafe std.apy* Begin(std.apm* @this, std.apy* _Iter) { Crafty.Types.CVector3* pStart = *(Crafty.Types.CVector3**)((byte*)@this + 4); *(int*)_Iter = 0; if (pStart > *(Crafty.Types.CVector3**)((byte*)@this + 8)) { _invalid_parameter_noinfo(); } *(std.apm**)_Iter = @this; *(Crafty.Types.CVector3**)((byte*)_Iter + 4) = pStart; return _Iter; }
    /// <summary>
    /// Builds the apy End iterator from the finish pointer.
    /// </summary>
    internal static unsafe std.apy* End(std.apm* @this, std.apy* _Iter) { Crafty.Types.CVector3* pFinish = *(Crafty.Types.CVector3**)((byte*)@this + 8); *(int*)_Iter = 0; if (*(Crafty.Types.CVector3**)((byte*)@this + 4) > pFinish) { _invalid_parameter_noinfo(); } *(std.apm**)_Iter = @this; *(Crafty.Types.CVector3**)((byte*)_Iter + 4) = pFinish; return _Iter; }
    /// <summary>
    /// Matches the limit that Allocate enforces for CVector3 arrays.
    /// </summary>
    internal static unsafe uint MaxSize(std.apm* vector3Array) { return (357913941); }
    /// <summary>
    /// Has an empty body; the block itself is freed only in Tidy or Deallocate.
    /// </summary>
    internal static unsafe void DestroyRange(std.apm* vector3Array, Crafty.Types.CVector3* _First, Crafty.Types.CVector3* _Last) { }
    /// <summary>
    /// Deletes the whole block; the count argument is ignored.
    /// </summary>
    internal static unsafe void Deallocate(std.arg* allocator, Crafty.Types.CVector3* _Ptr, uint __unnamed001) { delete((void*)_Ptr); }
    /// <summary>
    /// Returns 0 for a null start, otherwise (limit − start) &gt;&gt; 3. For example, a 40-byte
    /// span gives 5.
    /// </summary>
    internal static unsafe uint Capacity(std.apn* spanArray) { int dataStart = *(int*)((byte*)spanArray + 4); int iSizeIfNotNull; if (dataStart == 0) { iSizeIfNotNull = 0; } else { iSizeIfNotNull = (*(int*)((byte*)spanArray + 12) - dataStart) >> 3; } return ((uint)iSizeIfNotNull); }
    /// <summary>
    /// Builds an apz iterator at the array start.
    /// </summary>
    internal static unsafe std.apz* Begin(std.apn* @this, std.apz* _Iter) { Crafty.Types.CVector2* pStart = *(Crafty.Types.CVector2**)((byte*)@this + 4); *(int*)_Iter = 0; if (pStart > *(Crafty.Types.CVector2**)((byte*)@this + 8)) { _invalid_parameter_noinfo(); } *(std.apn**)_Iter = @this; *(Crafty.Types.CVector2**)((byte*)_Iter + 4) = pStart; return _Iter; }
    /// <summary>
    /// Builds an apz iterator at the array finish.
    /// </summary>
    internal static unsafe std.apz* End(std.apn* @this, std.apz* _Iter) { Crafty.Types.CVector2* pFinish = *(Crafty.Types.CVector2**)((byte*)@this + 8); *(int*)_Iter = 0; if (*(Crafty.Types.CVector2**)((byte*)@this + 4) > pFinish) { _invalid_parameter_noinfo(); } *(std.apn**)_Iter = @this; *(Crafty.Types.CVector2**)((byte*)_Iter + 4) = pFinish; return _Iter; }
    /// <summary>
    /// Matches the limit that Allocate enforces for CVector2 arrays.
    /// </summary>
    internal static unsafe uint MaxSize(std.apn* spanArray) { return (536870911); }
    internal static unsafe void DestroyRange(std.apn* spanArray, Crafty.Types.CVector2* _First, Crafty.Types.CVector2* _Last) { }
    internal static unsafe void Deallocate(std.ari* allocator, Crafty.Types.CVector2* _Ptr, uint __unnamed001) { delete((void*)_Ptr); }
    /// <summary>
    /// Returns the node pointer an iterator keeps at +4, the same slot that HeadIterator and
    /// Construct fill.
    /// </summary>
    internal static unsafe std.aqj._Node* GetNode(std.amc.amd* iterator) { return *(std.aqj._Node**)((byte*)iterator + 4); }
    /// <summary>
    /// The node is stored before the list is checked, so a null list is reported while the owner
    /// word still holds 0.
    /// </summary>
    internal static unsafe std.amc.ame* Construct(std.amc.ame* iterator, std.aqj._Node* _Pnode, std.amc* _Plist) { *(int*)iterator = 0; *(std.aqj._Node**)((byte*)iterator + 4) = _Pnode; if (_Plist == null) { _invalid_parameter_noinfo(); } *(std.amc**)iterator = _Plist; return iterator; }
    /// <summary>
    /// The pointer must lie between the container's start and end. The end is inclusive so that a
    /// one-past-last pointer, as End produces, is accepted.
    /// </summary>
    internal static unsafe std.amf* Construct(std.amf* iterator, Crafty.Types.CVector3* _Ptr, std._Container_base* _Pvector) { *(int*)iterator = 0; if (_Pvector == null || *(Crafty.Types.CVector3**)((byte*)_Pvector + 4) > _Ptr || _Ptr > *(Crafty.Types.CVector3**)((byte*)_Pvector + 8)) { _invalid_parameter_noinfo(); } *(std._Container_base**)iterator = _Pvector; *(Crafty.Types.CVector3**)((byte*)iterator + 4) = _Ptr; return iterator; }
    /// <summary>
    /// Reports iterators from different or null containers, then compares their element pointers.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool Equal(std.apy* _This, std.apy* _Right) { void* parentCollection = *(void**)_This; if (parentCollection == null || parentCollection != *(void**)_Right) { _invalid_parameter_noinfo(); } return *(int*)((byte*)_This + 4) == *(int*)((byte*)_Right + 4); }
    /// <summary>
    /// Applies the same inclusive range check for CVector2 iterators.
    /// </summary>
    internal static unsafe std.amg* Construct(std.amg* iterator, Crafty.Types.CVector2* _Ptr, std._Container_base* _Pvector) { *(int*)iterator = 0; if (_Pvector == null || *(Crafty.Types.CVector2**)((byte*)_Pvector + 4) > _Ptr || _Ptr > *(Crafty.Types.CVector2**)((byte*)_Pvector + 8)) { _invalid_parameter_noinfo(); } *(std._Container_base**)iterator = _Pvector; *(Crafty.Types.CVector2**)((byte*)iterator + 4) = _Ptr; return iterator; }
    /// <summary>
    /// Compares CVector2 positions under the same-container rule.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool Equal(std.apz* _This, std.apz* _Right) { void* parentCollection = *(void**)_This; if (parentCollection == null || parentCollection != *(void**)_Right) { _invalid_parameter_noinfo(); } return *(int*)((byte*)_This + 4) == *(int*)((byte*)_Right + 4); }
    internal static unsafe std.aqj* Construct(std.aqj* @this, std.ary* _Al) { return @this; }
    /// <summary>
    /// Mirrors the per-array limit for the CVector3 allocator.
    /// </summary>
    internal static unsafe uint MaxSize(std.arg* allocator) { return (357913941); }
    /// <summary>
    /// Mirrors the per-array limit for the CVector2 allocator.
    /// </summary>
    internal static unsafe uint MaxSize(std.ari* allocator) { return (536870911); }
    /// <summary>
    /// Accepts an amf and an apy because both keep the element pointer at +4. The signed byte
    /// difference is divided by 12, so an iterator 12 bytes before the other gives −1.
    /// </summary>
    internal static unsafe int Difference(std.amf* _This, std.apy* _Right) { void* parentCollection = *(void**)_This; if (parentCollection == null || parentCollection != *(void**)_Right) { _invalid_parameter_noinfo(); } return (*(int*)((byte*)_This + 4) - *(int*)((byte*)_Right + 4)) / 12; }
    /// <summary>
    /// Checks the same inclusive range as the amf Construct.
    /// </summary>
    internal static unsafe std.apy* Construct(std.apy* iterator, Crafty.Types.CVector3* _Ptr, std._Container_base* _Pvector) { *(int*)iterator = 0; if (_Pvector == null || *(Crafty.Types.CVector3**)((byte*)_Pvector + 4) > _Ptr || _Ptr > *(Crafty.Types.CVector3**)((byte*)_Pvector + 8)) { _invalid_parameter_noinfo(); } *(std._Container_base**)iterator = _Pvector; *(Crafty.Types.CVector3**)((byte*)iterator + 4) = _Ptr; return iterator; }
    /// <summary>
    /// The byte difference is shifted right by 3, an arithmetic shift, so −16 bytes gives −2.
    /// </summary>
    internal static unsafe int Difference(std.amg* _This, std.apz* _Right) { void* parentCollection = *(void**)_This; if (parentCollection == null || parentCollection != *(void**)_Right) { _invalid_parameter_noinfo(); } return (*(int*)((byte*)_This + 4) - *(int*)((byte*)_Right + 4)) >> 3; }
    internal static unsafe std.apz* Construct(std.apz* iterator, Crafty.Types.CVector2* _Ptr, std._Container_base* _Pvector) { *(int*)iterator = 0; if (_Pvector == null || *(Crafty.Types.CVector2**)((byte*)_Pvector + 4) > _Ptr || _Ptr > *(Crafty.Types.CVector2**)((byte*)_Pvector + 8)) { _invalid_parameter_noinfo(); } *(std._Container_base**)iterator = _Pvector; *(Crafty.Types.CVector2**)((byte*)iterator + 4) = _Ptr; return iterator; }
    /// <summary>
    /// Sets only the first word to zero.
    /// </summary>
    internal static unsafe std.arm* Construct(std.arm* @this) { *(int*)@this = 0; return @this; }
    internal static unsafe std.arn* Construct(std.arn* @this) { *(int*)@this = 0; return @this; }
    /// <summary>
    /// 1073741823 is the largest count of 4-byte items whose byte size fits in 32 bits (× 4 =
    /// 4294967292).
    /// </summary>
    internal static unsafe uint MaxSize(std.amc* list) { return (1073741823); }
    /// <summary>
    /// Copies the CMeshPatch pointer only when the destination slot exists.
    /// </summary>
    internal static unsafe void Construct(std.ary* allocator, Crafty.Primitives.CMeshPatch** _Ptr, Crafty.Primitives.CMeshPatch** _Val) { if (_Ptr != null) { _Ptr[0] = _Val[0]; } }
    /// <summary>
    /// Counts CVector3 positions between two apy iterators of one container.
    /// </summary>
    internal static unsafe int Difference(std.apy* _This, std.apy* _Right) { void* parentCollection = *(void**)_This; if (parentCollection == null || parentCollection != *(void**)_Right) { _invalid_parameter_noinfo(); } return (*(int*)((byte*)_This + 4) - *(int*)((byte*)_Right + 4)) / 12; }
    /// <summary>
    /// Counts CVector2 positions between two apz iterators.
    /// </summary>
    internal static unsafe int Difference(std.apz* _This, std.apz* _Right) { void* parentCollection = *(void**)_This; if (parentCollection == null || parentCollection != *(void**)_Right) { _invalid_parameter_noinfo(); } return (*(int*)((byte*)_This + 4) - *(int*)((byte*)_Right + 4)) >> 3; }
    internal static unsafe uint MaxSize(std.ary* allocator) { return (1073741823); }
    internal static unsafe std.arf* Construct(std.arf* @this, std.ary* _Al) { return @this; }
    internal static unsafe void Destroy(std.aqj._Node* _Ptr) { }
    /// <summary>
    /// Copies the node pointer unless the destination is null.
    /// </summary>
    internal static unsafe void Construct(std.aqj._Node** _Ptr, std.aqj._Node** _Val) { if (_Ptr != null) { _Ptr[0] = _Val[0]; } }
    internal static unsafe void Destroy(std.aqj._Node** _Ptr) { }
    internal static unsafe void DestroyRange(Crafty.Types.CVector3* _First, Crafty.Types.CVector3* _Last, std.arg* _Al) { }
    internal static unsafe void DestroyRange(Crafty.Types.CVector2* _First, Crafty.Types.CVector2* _Last, std.ari* _Al) { }
    internal static unsafe std.aqk* Construct(std.aqk* @this, std.ary* _Al) { return @this; }
    internal static unsafe void Construct(Crafty.Primitives.CMeshPatch** _Ptr, Crafty.Primitives.CMeshPatch** _Val) { if (_Ptr != null) { _Ptr[0] = _Val[0]; } }
    /// <summary>
    /// Returns the raw pointer that the iterator slot holds.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* CheckedBase(Crafty.Types.CVector3** _It) { return (Crafty.Types.CVector3*)_It[0]; }
    /// <summary>
    /// Returns the caller's tag unchanged; only its type matters for overload choice.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* tag, Crafty.Types.CVector3** first, Crafty.Types.CVector3** last) { return tag; }
    /// <summary>
    /// Returns a new tag value that selects the non-scalar DestroyRange overloads.
    /// </summary>
    internal static unsafe std._Nonscalar_ptr_iterator_tag PtrCategory(Crafty.Types.CVector3** first, Crafty.Types.CVector3** last) { std._Nonscalar_ptr_iterator_tag s = new std._Nonscalar_ptr_iterator_tag(); return s; }
    internal static unsafe Crafty.Types.CVector2* CheckedBase(Crafty.Types.CVector2** _It) { return (Crafty.Types.CVector2*)_It[0]; }
    internal static unsafe std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* tag, Crafty.Types.CVector2** first, Crafty.Types.CVector2** last) { return tag; }
    internal static unsafe std._Nonscalar_ptr_iterator_tag PtrCategory(Crafty.Types.CVector2** first, Crafty.Types.CVector2** last) { std._Nonscalar_ptr_iterator_tag s = new std._Nonscalar_ptr_iterator_tag(); return s; }
    /// <summary>
    /// Has an empty body, so ranges are left as they are.
    /// </summary>
    internal static unsafe void DestroyRange(Crafty.Types.CVector3* _First, Crafty.Types.CVector3* _Last, std.arg* _Al, std._Nonscalar_ptr_iterator_tag __unnamed003) { }
    internal static unsafe void DestroyRange(Crafty.Types.CVector2* _First, Crafty.Types.CVector2* _Last, std.ari* _Al, std._Nonscalar_ptr_iterator_tag __unnamed003) { }
    /// <summary>
    /// Returns a new tag value whose type selects a move strategy.
    /// </summary>
    internal static unsafe std._Undefined_move_tag MoveCategory(Crafty.Types.CVector3** iterator) { std._Undefined_move_tag s = new std._Undefined_move_tag(); return s; }
    internal static unsafe std._Undefined_move_tag MoveCategory(Crafty.Types.CVector2** iterator) { std._Undefined_move_tag s = new std._Undefined_move_tag(); return s; }
    /// <summary>
    /// Copies the three floats from _Val into _Ptr when _Ptr is non-null. The flag is set only
    /// after the copy, so the finally block deletes the storage only if an exception leaves the try
    /// block.
    /// </summary>
    internal static unsafe void Construct(std.arg* allocator, Crafty.Types.CVector3* _Ptr, Crafty.Types.CVector3* _Val) { void* pAllocationStart = _Ptr; Crafty.Types.CVector3* p = _Ptr; bool includeNormalDestructor = false; try { if (_Ptr != null) { *(float*)_Ptr = *(float*)_Val; *(float*)((byte*)_Ptr + 4) = *(float*)((byte*)_Val + 4); *(float*)((byte*)_Ptr + 8) = *(float*)((byte*)_Val + 8); } includeNormalDestructor = true; } finally { if (!includeNormalDestructor) { delete((void*)p, pAllocationStart); } } }
    internal static unsafe void Destroy(std.arg* allocator, Crafty.Types.CVector3* _Ptr) { }
    /// <summary>
    /// Does the same as the CVector3 version, copying two floats.
    /// </summary>
    internal static unsafe void Construct(std.ari* allocator, Crafty.Types.CVector2* _Ptr, Crafty.Types.CVector2* _Val) { void* pAllocationStart = _Ptr; Crafty.Types.CVector2* p = _Ptr; bool includeNormalDestructor = false; try { if (_Ptr != null) { *(float*)_Ptr = *(float*)_Val; *(float*)((byte*)_Ptr + 4) = *(float*)((byte*)_Val + 4); } includeNormalDestructor = true; } finally { if (!includeNormalDestructor) { delete((void*)p, pAllocationStart); } } }
    internal static unsafe void Destroy(std.ari* allocator, Crafty.Types.CVector2* _Ptr) { }
    /// <summary>
    /// Returns the pointer at +4 without checking the owning container.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* CheckedBase(std.amf* _It) { return *(Crafty.Types.CVector3**)((byte*)_It + 4); }
    internal static unsafe Crafty.Types.CVector3* CheckedBase(Crafty.Types.CVector3** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001) { return (Crafty.Types.CVector3*)_It[0]; }
    internal static unsafe Crafty.Types.CVector2* CheckedBase(std.amg* _It) { return *(Crafty.Types.CVector2**)((byte*)_It + 4); }
    internal static unsafe Crafty.Types.CVector2* CheckedBase(Crafty.Types.CVector2** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001) { return (Crafty.Types.CVector2*)_It[0]; }
    /// <summary>
    /// Copies three floats and frees _Ptr only if the copy does not complete.
    /// </summary>
    internal static unsafe void Construct(Crafty.Types.CVector3* _Ptr, Crafty.Types.CVector3* _Val) { void* pAllocationStart = _Ptr; Crafty.Types.CVector3* p = _Ptr; bool includeNormalDestructor = false; try { if (_Ptr != null) { *(float*)_Ptr = *(float*)_Val; *(float*)((byte*)_Ptr + 4) = *(float*)((byte*)_Val + 4); *(float*)((byte*)_Ptr + 8) = *(float*)((byte*)_Val + 8); } includeNormalDestructor = true; } finally { if (!includeNormalDestructor) { delete((void*)p, pAllocationStart); } } }
    internal static unsafe void Destroy(Crafty.Types.CVector3* _Ptr) { }
    /// <summary>
    /// Copies two floats under the same cleanup rule.
    /// </summary>
    internal static unsafe void Construct(Crafty.Types.CVector2* _Ptr, Crafty.Types.CVector2* _Val) { void* pAllocationStart = _Ptr; Crafty.Types.CVector2* p = _Ptr; bool includeNormalDestructor = false; try { if (_Ptr != null) { *(float*)_Ptr = *(float*)_Val; *(float*)((byte*)_Ptr + 4) = *(float*)((byte*)_Val + 4); } includeNormalDestructor = true; } finally { if (!includeNormalDestructor) { delete((void*)p, pAllocationStart); } } }
    internal static unsafe void Destroy(Crafty.Types.CVector2* _Ptr) { }
    /// <summary>
    /// Reads the element pointer at +4, like the untagged overload.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* CheckedBase(std.amf* _It, std._Different_checked_iterator_base_type_tag __unnamed001) { return *(Crafty.Types.CVector3**)((byte*)_It + 4); }
    internal static unsafe Crafty.Types.CVector2* CheckedBase(std.amg* _It, std._Different_checked_iterator_base_type_tag __unnamed001) { return *(Crafty.Types.CVector2**)((byte*)_It + 4); }
    /// <summary>
    /// Strips the iterator down to its raw element pointer, so later use skips every container
    /// check.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* Unchecked(std.amf* iterator) { return *(Crafty.Types.CVector3**)((byte*)iterator + 4); }
    internal static unsafe Crafty.Types.CVector2* Unchecked(std.amg* iterator) { return *(Crafty.Types.CVector2**)((byte*)iterator + 4); }
    /// <summary>
    /// Returns Surface on every call, regardless of the patch's contents.
    /// </summary>
    internal static unsafe Crafty.Primitives.EPrimitiveType GetPrimitiveType(Crafty.Primitives.CPatch* @this) { return Crafty.Primitives.EPrimitiveType.Surface; }
    /// <summary>
    /// Returns 1 only for Surface or LineStrip and 0 for every other type.
    /// </summary>
    internal static unsafe byte IsPrimitiveTypeValid(Crafty.Primitives.CPatch* @this, Crafty.Primitives.EPrimitiveType ePrimitiveType) { byte primitiveTypeIsValid = 0; if (ePrimitiveType == Crafty.Primitives.EPrimitiveType.Surface || ePrimitiveType == Crafty.Primitives.EPrimitiveType.LineStrip) { primitiveTypeIsValid = 1; } return primitiveTypeIsValid; }
    /// <summary>
    /// Returns the address of the box 24 bytes into the patch, not a copy, so writes through it
    /// change the patch.
    /// </summary>
    internal static unsafe Crafty.Types.CAlignedBoundingBox* GetBoundingBox(Crafty.Primitives.CPatch* @this) { return (Crafty.Types.CAlignedBoundingBox*)((byte*)@this + 24); }
    internal static unsafe Crafty.Primitives.CPrimitive* Clone(Crafty.Primitives.CPatch* @this) { Crafty.Primitives.CPatch* p = (Crafty.Primitives.CPatch*)(void*)@new(88u); bool includeNormalDestructor = false; Crafty.Primitives.CPatch* pReturnValue; try { if (p != null) { pReturnValue = onp(p, @this); } else { pReturnValue = null; } includeNormalDestructor = true; } finally { if (!includeNormalDestructor) { delete((void*)p); } } return (Crafty.Primitives.CPrimitive*)pReturnValue; }
}

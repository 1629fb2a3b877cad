internal partial class Module1
{
    /// <summary>
    /// Frees the element buffer whose start is stored at offset 4, then zeroes the three pointer
    /// fields: start at offset 4, end of used elements at offset 8, end of capacity at offset 12.
    /// Afterwards the vector reads as empty with no buffer, so size and capacity both report 0.
    /// </summary>
    internal static unsafe void VectorDestroy(std.aoc* vector)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        if (first != 0u)
        {
            // Only a non-null start is freed; a vector that never allocated just gets its fields
            // zeroed.
            delete((void*)first);
        }
        *(int*)((nint)vector + 4) = 0;
        *(int*)((nint)vector + 8) = 0;
        *(int*)((nint)vector + 12) = 0;
    }

    /// <summary>
    /// Returns 1 when the count stored at offset 12 is zero, and 0 otherwise. It reads the same
    /// field as CollectionCount.
    /// </summary>
    internal static unsafe byte CollectionIsEmpty(Crafty.Collections.anb* collection)
    {
        return (byte)(*(int*)((nint)collection + 12) == 0 ? 1 : 0);
    }

    internal static unsafe uint CollectionCount(Crafty.Collections.anb* collection)
    {
        return (uint)(*(int*)((nint)collection + 12));
    }

    /// <summary>
    /// Builds an end iterator for the list stored inside the collection at offset 4. The iterator's
    /// node is the list's head node, and its owner is that list.
    /// </summary>
    internal static unsafe std.alz.amb* CollectionEnd(Crafty.Collections.anb* collection, std.alz.amb* result)
    {
        std.alz* list = (std.alz*)((nint)collection + 4);
        *(int*)((nint)result + 4) = *(int*)((nint)list + 4);
        *(int*)result = (int)list;
        return result;
    }

    internal static unsafe void CollectionDestroy(Crafty.Collections.anc* collection)
    {
    }

    /// <summary>
    /// The head node comes from ikp and is stored at offset 4. The element count at offset 8 starts
    /// at 0. ListSize, ListEmpty and ListEnd all rely on these two fields.
    /// </summary>
    internal static unsafe std.alz* ListConstruct(std.alz* list)
    {
        *(int*)((nint)list + 4) = (int)ikp(list);
        *(int*)((nint)list + 8) = 0;
        return list;
    }

    internal static unsafe void ListDestruct(std.alz* list)
    {
        // ikq receives the whole list, so any teardown of nodes is left to it.
        ikq(list);
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool ListIteratorNotEqual(std.alz.ama* iterator, std.alz.ama* _Right)
    {
        // An iterator is two words: the owning container at offset 0 and the node at offset 4.
        // Both iterators must share the same nonzero owner, otherwise _invalid_parameter_noinfo is
        // called.
        uint owner = (uint)(*(int*)iterator);
        if (owner == 0u || (int)owner != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        // Gives the negation of ListIteratorEqual: true only when the node pointers at offset 4
        // differ.
        return (byte)((byte)(*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) == 0 ? 1 : 0) != 0;
    }

    /// <summary>
    /// The result's owner is zeroed before the range check, and the owner and position are set only
    /// after it. The check requires start &lt;= end of used elements.
    /// </summary>
    internal static unsafe std.aly* VectorBegin(std.aoc* vector, std.aly* result)
    {
        Crafty.Primitives.CMeshIndex* first = (Crafty.Primitives.CMeshIndex*)(*(int*)((nint)vector + 4));
        *(int*)result = 0;
        if (!((nuint)(nint)first <= (uint)(*(int*)((nint)vector + 8))))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)result = (int)vector;
        *(int*)((nint)result + 4) = (int)first;
        return result;
    }

    internal static unsafe std.aly* VectorEnd(std.aoc* vector, std.aly* result)
    {
        // The end iterator points one past the last used element, which is the pointer at offset
        // 8, not the capacity end at offset 12.
        Crafty.Primitives.CMeshIndex* last = (Crafty.Primitives.CMeshIndex*)(*(int*)((nint)vector + 8));
        *(int*)result = 0;
        if (!((uint)(*(int*)((nint)vector + 4)) <= (nuint)(nint)last))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)result = (int)vector;
        *(int*)((nint)result + 4) = (int)last;
        return result;
    }

    /// <summary>
    /// Elements are 12 bytes, so the count is the byte distance divided by 12. For example, if
    /// start is 0x1000 and the end pointer is 0x1024, that gives 36 / 12 = 3 elements.
    /// </summary>
    internal static unsafe uint VectorSize(std.aoc* vector)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        int count;
        // A null start means no buffer exists, so 0 is returned without reading the end pointer.
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            count = (*(int*)((nint)vector + 8) - (int)first) / 12;
        }
        return (uint)count;
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool VectorEmpty(std.aoc* vector)
    {
        int empty;
        uint first = (uint)(*(int*)((nint)vector + 4));
        // A vector is empty both when it has no buffer and when its start and end pointers are
        // equal.
        if (first == 0u || (*(int*)((nint)vector + 8) - (int)first) / 12 == 0)
        {
            empty = 1;
        }
        else
        {
            empty = 0;
        }
        return (byte)empty != 0;
    }

    /// <summary>
    /// The index must be below the current size (not the capacity), and a null buffer always fails
    /// the check. The element address is start + _Pos * 12; for example, _Pos 2 gives start + 24.
    /// </summary>
    internal static unsafe Crafty.Primitives.CMeshIndex* VectorAt(std.aoc* vector, uint _Pos)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        if (first == 0u || _Pos >= (uint)((*(int*)((nint)vector + 8) - (int)first) / 12))
        {
            _invalid_parameter_noinfo();
        }
        return (Crafty.Primitives.CMeshIndex*)((int)(_Pos * 12u) + *(int*)((nint)vector + 4));
    }

    /// <summary>
    /// Performs the same bounds check and address calculation as VectorAt.
    /// </summary>
    internal static unsafe Crafty.Primitives.CMeshIndex* VectorAtConst(std.aoc* vector, uint _Pos)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        if (first == 0u || _Pos >= (uint)((*(int*)((nint)vector + 8) - (int)first) / 12))
        {
            _invalid_parameter_noinfo();
        }
        return (Crafty.Primitives.CMeshIndex*)((int)(_Pos * 12u) + *(int*)((nint)vector + 4));
    }

    internal static unsafe Crafty.Primitives.CMeshIndex* VectorFront(std.aoc* vector)
    {
        Crafty.Primitives.CMeshIndex* first = (Crafty.Primitives.CMeshIndex*)(*(int*)((nint)vector + 4));
        // The first check confirms start <= end, so the pointers are ordered.
        if (!((nuint)(nint)first <= (uint)(*(int*)((nint)vector + 8))))
        {
            _invalid_parameter_noinfo();
        }
        // The second check requires start < end, meaning at least one element exists, before the
        // first element is returned.
        if (!((nuint)(nint)first < (uint)(*(int*)((nint)vector + 8))))
        {
            _invalid_parameter_noinfo();
        }
        return first;
    }

    /// <summary>
    /// Repeats VectorFront's two checks: ordered pointers first, then a non-empty vector.
    /// </summary>
    internal static unsafe Crafty.Primitives.CMeshIndex* VectorFrontConst(std.aoc* vector)
    {
        Crafty.Primitives.CMeshIndex* first = (Crafty.Primitives.CMeshIndex*)(*(int*)((nint)vector + 4));
        if (!((nuint)(nint)first <= (uint)(*(int*)((nint)vector + 8))))
        {
            _invalid_parameter_noinfo();
        }
        if (!((nuint)(nint)first < (uint)(*(int*)((nint)vector + 8))))
        {
            _invalid_parameter_noinfo();
        }
        return first;
    }

    /// <summary>
    /// Sets up a fresh buffer for _Capacity elements and leaves the used range empty. It returns
    /// false only when _Capacity is 0.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool VectorBuy(std.aoc* vector, uint _Capacity)
    {
        *(int*)((nint)vector + 4) = 0;
        *(int*)((nint)vector + 8) = 0;
        *(int*)((nint)vector + 12) = 0;
        // All three pointers were reset just above, so a zero request leaves a valid empty vector
        // without allocating.
        if (_Capacity == 0u)
        {
            return false;
        }
        // 357913941 is the largest count whose 12-byte total (4294967292) still fits in 32 bits.
        // Larger requests go to ili before any allocation.
        if (357913941u < _Capacity)
        {
            ili();
        }
        // After ilk returns the buffer, start and end both point at it, so the size is 0. The
        // capacity end is buffer + _Capacity * 12; for a capacity of 4, that is buffer + 48.
        Crafty.Primitives.CMeshIndex* buffer = ilk((std.aom*)vector, _Capacity);
        *(int*)((nint)vector + 4) = (int)buffer;
        *(int*)((nint)vector + 8) = (int)buffer;
        *(int*)((nint)vector + 12) = (int)((int)_Capacity * 12 + (nint)buffer);
        return true;
    }

    /// <summary>
    /// Performs the same release-and-zero sequence as VectorDestroy, and leaves the vector reusable
    /// with VectorBuy.
    /// </summary>
    internal static unsafe void VectorTidy(std.aoc* vector)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        if (first != 0u)
        {
            delete((void*)first);
        }
        *(int*)((nint)vector + 4) = 0;
        *(int*)((nint)vector + 8) = 0;
        *(int*)((nint)vector + 12) = 0;
    }

    internal static unsafe std.apj* VectorValConstruct(std.apj* value, std.aom* _Al)
    {
        return value;
    }

    internal static unsafe std.aom* AllocatorConstruct(std.aom* allocator)
    {
        return allocator;
    }

    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.aom* AllocatorCopy(std.aom* allocator, std.aom* other)
    {
        return allocator;
    }

    /// <summary>
    /// A list node stores its next pointer at offset 0, its previous pointer at offset 4 and its
    /// value at offset 8. These three accessors return the addresses of those fields.
    /// </summary>
    internal static unsafe std.apk._Node** NodeNext(std.apk._Node* _Pnode)
    {
        return (std.apk._Node**)_Pnode;
    }

    internal static unsafe Crafty.Primitives.CMeshFace** NodeValue(std.apk._Node* _Pnode)
    {
        // The stored value is itself a CMeshFace pointer, so this returns a pointer to that
        // pointer.
        return (Crafty.Primitives.CMeshFace**)((nint)_Pnode + 8);
    }

    /// <summary>
    /// Returns the end position as the list's head node (offset 4) with the list as owner. Walking
    /// forward from the first element stops when this node is reached.
    /// </summary>
    internal static unsafe std.alz.amb* ListEnd(std.alz* list, std.alz.amb* result)
    {
        *(int*)((nint)result + 4) = *(int*)((nint)list + 4);
        *(int*)result = (int)list;
        return result;
    }

    internal static unsafe std.alz.ama* ListEnd(std.alz* list, std.alz.ama* result)
    {
        *(int*)((nint)result + 4) = *(int*)((nint)list + 4);
        *(int*)result = (int)list;
        return result;
    }

    /// <summary>
    /// Reads the element count maintained at offset 8. It is set to 0 by ListConstruct.
    /// </summary>
    internal static unsafe uint ListSize(std.alz* list)
    {
        return (uint)(*(int*)((nint)list + 8));
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool ListEmpty(std.alz* list)
    {
        return (byte)(*(int*)((nint)list + 8) == 0 ? 1 : 0) != 0;
    }

    internal static unsafe std.apl* ListValConstruct(std.apl* value, std.aoo* _Al)
    {
        return value;
    }

    internal static unsafe std.aoo* AllocatorConstruct(std.aoo* allocator)
    {
        return allocator;
    }

    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.aoo* AllocatorCopy(std.aoo* allocator, std.aoo* other)
    {
        return allocator;
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool ListIteratorEqual(std.alz.ama* iterator, std.alz.ama* _Right)
    {
        // Applies the same owner rule as ListIteratorNotEqual: comparing iterators from different
        // lists, or an iterator with no owner, calls _invalid_parameter_noinfo.
        uint owner = (uint)(*(int*)iterator);
        if (owner == 0u || (int)owner != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (byte)(*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) != 0;
    }

    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.aos* AllocatorCopy(std.aos* allocator, std.aos* other)
    {
        return allocator;
    }

    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.aou* AllocatorCopy(std.aou* allocator, std.aou* other)
    {
        return allocator;
    }

    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.aoy* AllocatorCopy(std.aoy* allocator, std.aoy* other)
    {
        return allocator;
    }

    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.apa* AllocatorCopy(std.apa* allocator, std.apa* other)
    {
        return allocator;
    }

    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.ape* AllocatorCopy(std.ape* allocator, std.ape* other)
    {
        return allocator;
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool VectorIteratorNotEqual(std.apx* iterator, std.apx* _Right)
    {
        // Vector iterators share the list iterator layout: owner at offset 0, element pointer at
        // offset 4. The comparison requires one common nonzero owner.
        uint owner = (uint)(*(int*)iterator);
        if (owner == 0u || (int)owner != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (byte)((byte)(*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) == 0 ? 1 : 0) != 0;
    }

    /// <summary>
    /// Capacity is measured to the allocation end at offset 12, not the used end. A buffer of 48
    /// bytes holding 3 elements reports a capacity of 4 and a size of 3.
    /// </summary>
    internal static unsafe uint VectorCapacity(std.aoc* vector)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        int capacity;
        if (first == 0u)
        {
            capacity = 0;
        }
        else
        {
            capacity = (*(int*)((nint)vector + 12) - (int)first) / 12;
        }
        return (uint)capacity;
    }

    /// <summary>
    /// Does the same as the other VectorBegin, but fills the second iterator type.
    /// VectorIteratorDifference and the equality helpers accept that type.
    /// </summary>
    internal static unsafe std.apx* VectorBegin(std.aoc* vector, std.apx* result)
    {
        Crafty.Primitives.CMeshIndex* first = (Crafty.Primitives.CMeshIndex*)(*(int*)((nint)vector + 4));
        *(int*)result = 0;
        if (!((nuint)(nint)first <= (uint)(*(int*)((nint)vector + 8))))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)result = (int)vector;
        *(int*)((nint)result + 4) = (int)first;
        return result;
    }

    internal static unsafe std.apx* VectorEnd(std.aoc* vector, std.apx* result)
    {
        Crafty.Primitives.CMeshIndex* last = (Crafty.Primitives.CMeshIndex*)(*(int*)((nint)vector + 8));
        *(int*)result = 0;
        if (!((uint)(*(int*)((nint)vector + 4)) <= (nuint)(nint)last))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)result = (int)vector;
        *(int*)((nint)result + 4) = (int)last;
        return result;
    }

    /// <summary>
    /// Matches the limit VectorBuy enforces: 357913941 * 12 is the largest element total below
    /// 2^32.
    /// </summary>
    internal static unsafe uint VectorMaxSize(std.aoc* vector)
    {
        return 357913941u;
    }

    internal static unsafe void VectorDestroyRange(std.aoc* vector, Crafty.Primitives.CMeshIndex* _First, Crafty.Primitives.CMeshIndex* _Last)
    {
    }

    internal static unsafe void AllocatorDeallocate(std.aom* allocator, Crafty.Primitives.CMeshIndex* _Ptr, uint count)
    {
        // The count is not used; the whole block is freed through its start pointer.
        delete((void*)_Ptr);
    }

    internal static unsafe std.apk._Node** NodePrev(std.apk._Node* _Pnode)
    {
        return (std.apk._Node**)((nint)_Pnode + 4);
    }

    internal static unsafe std.aqg* ListNodeBaseConstruct(std.aqg* value, std.aoo* _Al)
    {
        return value;
    }

    internal static unsafe void AllocatorDeallocate(std.aqh* allocator, std.apk._Node* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe void AllocatorDestroy(std.aqh* allocator, std.apk._Node* _Ptr)
    {
    }

    /// <summary>
    /// Copies one node pointer into the slot only when the slot is non-null. A null slot is skipped
    /// silently rather than reported.
    /// </summary>
    internal static unsafe void AllocatorConstructElement(std.aqi* allocator, std.apk._Node** _Ptr, std.apk._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal static unsafe void AllocatorDestroy(std.aqi* allocator, std.apk._Node** _Ptr)
    {
    }

    /// <summary>
    /// The owner is zeroed first and set only after the null-list check. _Pnode is stored without
    /// validation, so it can be the head node, which gives an end iterator.
    /// </summary>
    internal static unsafe std.alz.ama* ListIteratorConstruct(std.alz.ama* iterator, std.apk._Node* _Pnode, std.alz* _Plist)
    {
        *(int*)iterator = 0;
        *(int*)((nint)iterator + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)iterator = (int)_Plist;
        return iterator;
    }

    /// <summary>
    /// Returns the raw node pointer without any owner check.
    /// </summary>
    internal static unsafe std.apk._Node* ListIteratorNode(std.alz.ama* iterator)
    {
        return (std.apk._Node*)(*(int*)((nint)iterator + 4));
    }

    internal static unsafe std.alz.amb* ListIteratorConstruct(std.alz.amb* iterator, std.apk._Node* _Pnode, std.alz* _Plist)
    {
        *(int*)iterator = 0;
        *(int*)((nint)iterator + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)iterator = (int)_Plist;
        return iterator;
    }

    /// <summary>
    /// The pointer must lie within [start, end] of the owning vector, where end is inclusive so
    /// that an end iterator is allowed. A null owner, or a pointer outside that range, calls
    /// _invalid_parameter_noinfo.
    /// </summary>
    internal static unsafe std.aly* VectorIteratorConstruct(std.aly* iterator, Crafty.Primitives.CMeshIndex* _Ptr, std._Container_base* _Pvector)
    {
        *(int*)iterator = 0;
        if (_Pvector == null || (uint)(*(int*)((nint)_Pvector + 4)) > (nuint)(nint)_Ptr || !((nuint)(nint)_Ptr <= (uint)(*(int*)((nint)_Pvector + 8))))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)iterator = (int)_Pvector;
        *(int*)((nint)iterator + 4) = (int)_Ptr;
        return iterator;
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool VectorIteratorEqual(std.apx* iterator, std.apx* _Right)
    {
        uint owner = (uint)(*(int*)iterator);
        if (owner == 0u || (int)owner != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (byte)(*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) != 0;
    }

    /// <summary>
    /// Stores a null pointer into the single word at offset 0 and returns the same object.
    /// </summary>
    internal static unsafe std.aqu* ClearPointer(std.aqu* value)
    {
        *(int*)value = 0;
        return value;
    }

    internal static unsafe uint AllocatorMaxSize(std.aom* allocator)
    {
        return 357913941u;
    }

    internal static unsafe std.apk* ListBaseConstruct(std.apk* value, std.aoo* _Al)
    {
        return value;
    }

    /// <summary>
    /// Returns the signed element distance, found by dividing the byte difference by 12. For
    /// example, positions 0x1030 and 0x1000 give 48 / 12 = 4, and swapping them gives -4. Both
    /// iterators must share a nonzero owner.
    /// </summary>
    internal static unsafe int VectorIteratorDifference(std.aly* iterator, std.apx* _Right)
    {
        uint owner = (uint)(*(int*)iterator);
        if (owner == 0u || (int)owner != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (*(int*)((nint)iterator + 4) - *(int*)((nint)_Right + 4)) / 12;
    }

    /// <summary>
    /// Does the same range-checked construction as the VectorIteratorConstruct above, but for the
    /// iterator type used by VectorBegin and VectorEnd.
    /// </summary>
    internal static unsafe std.apx* VectorIteratorConstruct(std.apx* iterator, Crafty.Primitives.CMeshIndex* _Ptr, std._Container_base* _Pvector)
    {
        *(int*)iterator = 0;
        if (_Pvector == null || (uint)(*(int*)((nint)_Pvector + 4)) > (nuint)(nint)_Ptr || !((nuint)(nint)_Ptr <= (uint)(*(int*)((nint)_Pvector + 8))))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)iterator = (int)_Pvector;
        *(int*)((nint)iterator + 4) = (int)_Ptr;
        return iterator;
    }

    internal static unsafe std.arl* ClearPointer(std.arl* value)
    {
        *(int*)value = 0;
        return value;
    }

    internal static unsafe uint ListMaxSize(std.alz* list)
    {
        return 1073741823u;
    }

    /// <summary>
    /// Copies a single CMeshFace pointer into the slot, but only when the slot is non-null.
    /// </summary>
    internal static unsafe void AllocatorConstructElement(std.aoo* allocator, Crafty.Primitives.CMeshFace** _Ptr, Crafty.Primitives.CMeshFace** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    /// <summary>
    /// Applies the same owner check and divide-by-12 distance as the other
    /// VectorIteratorDifference.
    /// </summary>
    internal static unsafe int VectorIteratorDifference(std.apx* iterator, std.apx* _Right)
    {
        uint owner = (uint)(*(int*)iterator);
        if (owner == 0u || (int)owner != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (*(int*)((nint)iterator + 4) - *(int*)((nint)_Right + 4)) / 12;
    }

    internal static unsafe uint AllocatorMaxSize(std.aoo* allocator)
    {
        return 1073741823u;
    }

    internal static unsafe void DestroyRange(Crafty.Primitives.CMeshIndex* _First, Crafty.Primitives.CMeshIndex* _Last, std.aom* _Al)
    {
    }

    internal static unsafe std.aqi* AllocatorRebind(std.aqi* allocator, std.aoo* other)
    {
        return allocator;
    }

    internal static unsafe void DestroyElement(std.apk._Node* _Ptr)
    {
    }

    /// <summary>
    /// Stores one node pointer into _Ptr when _Ptr is non-null.
    /// </summary>
    internal static unsafe void ConstructElement(std.apk._Node** _Ptr, std.apk._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal static unsafe void DestroyElement(std.apk._Node** _Ptr)
    {
    }

    internal static unsafe std.aqh* AllocatorRebind(std.aqh* allocator, std.aoo* other)
    {
        return allocator;
    }

    internal static unsafe void ConstructElement(Crafty.Primitives.CMeshFace** _Ptr, Crafty.Primitives.CMeshFace** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    /// <summary>
    /// Treats _It as the address of a plain element pointer and returns the pointer stored there.
    /// </summary>
    internal static unsafe Crafty.Primitives.CMeshIndex* CheckedBase(Crafty.Primitives.CMeshIndex** _It)
    {
        return (Crafty.Primitives.CMeshIndex*)(*(int*)_It);
    }

    internal static unsafe std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* tag, Crafty.Primitives.CMeshIndex** first, Crafty.Primitives.CMeshIndex** second)
    {
        return tag;
    }

    internal static unsafe std._Nonscalar_ptr_iterator_tag PointerCategory(Crafty.Primitives.CMeshIndex** first, Crafty.Primitives.CMeshIndex** second)
    {
        std._Nonscalar_ptr_iterator_tag tag = default(std._Nonscalar_ptr_iterator_tag);
        return tag;
    }

    internal static unsafe void DestroyRange(Crafty.Primitives.CMeshIndex* _First, Crafty.Primitives.CMeshIndex* _Last, std.aom* _Al, std._Nonscalar_ptr_iterator_tag category)
    {
    }

    internal static unsafe std._Undefined_move_tag MoveCategory(Crafty.Primitives.CMeshIndex** iterator)
    {
        std._Undefined_move_tag tag = default(std._Undefined_move_tag);
        return tag;
    }

    /// <summary>
    /// Copies a 12-byte mesh index as three 32-bit words into the slot at _Ptr. A null slot is
    /// skipped.
    /// </summary>
    internal static unsafe void AllocatorConstructElement(std.aom* allocator, Crafty.Primitives.CMeshIndex* _Ptr, Crafty.Primitives.CMeshIndex* _Val)
    {
        Crafty.Primitives.CMeshIndex* target;
        void* place = (void*)_Ptr;
        target = _Ptr;
        bool constructed = false;
        try
        {
            if (_Ptr != null)
            {
                *(int*)_Ptr = *(int*)_Val;
                *(int*)((nint)_Ptr + 4) = *(int*)((nint)_Val + 4);
                *(int*)((nint)_Ptr + 8) = *(int*)((nint)_Val + 8);
            }
            // The flag is set only after the copy, so the finally block runs the placement delete
            // only if the copy did not finish.
            constructed = true;
        }
        finally
        {
            if (!constructed)
            {
                delete((void*)target, place);
            }
        }
    }

    internal static unsafe void AllocatorDestroy(std.aom* allocator, Crafty.Primitives.CMeshIndex* _Ptr)
    {
    }

    /// <summary>
    /// Returns the element pointer at offset 4 without checking the owner or bounds.
    /// </summary>
    internal static unsafe Crafty.Primitives.CMeshIndex* UncheckedIterator(std.aly* _It)
    {
        return (Crafty.Primitives.CMeshIndex*)(*(int*)((nint)_It + 4));
    }

    internal static unsafe Crafty.Primitives.CMeshIndex* CheckedBase(Crafty.Primitives.CMeshIndex** _It, std._Unchanged_checked_iterator_base_type_tag category)
    {
        return (Crafty.Primitives.CMeshIndex*)(*(int*)_It);
    }

    /// <summary>
    /// Does the same 12-byte word copy and the same cleanup on an incomplete copy as
    /// AllocatorConstructElement.
    /// </summary>
    internal static unsafe void ConstructElement(Crafty.Primitives.CMeshIndex* _Ptr, Crafty.Primitives.CMeshIndex* _Val)
    {
        Crafty.Primitives.CMeshIndex* target;
        void* place = (void*)_Ptr;
        target = _Ptr;
        bool constructed = false;
        try
        {
            if (_Ptr != null)
            {
                *(int*)_Ptr = *(int*)_Val;
                *(int*)((nint)_Ptr + 4) = *(int*)((nint)_Val + 4);
                *(int*)((nint)_Ptr + 8) = *(int*)((nint)_Val + 8);
            }
            constructed = true;
        }
        finally
        {
            if (!constructed)
            {
                delete((void*)target, place);
            }
        }
    }

    internal static unsafe void DestroyElement(Crafty.Primitives.CMeshIndex* _Ptr)
    {
    }

    /// <summary>
    /// Bit 0 of flags selects whether the memory is freed. In both cases the same pointer is
    /// returned.
    /// </summary>
    internal static unsafe void* MeshIndexDeletingDestructor(Crafty.Primitives.CMeshIndex* index, uint flags)
    {
        if ((flags & 1u) != 0u)
        {
            delete((void*)index);
        }
        return (void*)index;
    }

    /// <summary>
    /// Ignores the tag and returns the element pointer held in the iterator.
    /// </summary>
    internal static unsafe Crafty.Primitives.CMeshIndex* CheckedBase(std.aly* _It, std._Different_checked_iterator_base_type_tag category)
    {
        return (Crafty.Primitives.CMeshIndex*)(*(int*)((nint)_It + 4));
    }

    internal static unsafe Crafty.Primitives.CMeshIndex* IteratorPointer(std.aly* iterator)
    {
        return (Crafty.Primitives.CMeshIndex*)(*(int*)((nint)iterator + 4));
    }

    internal static unsafe void delete(void* pointer, void* place)
    {
    }

    /// <summary>
    /// The element count is stored at offset 0. The byte count for the buffer is the element count
    /// * 4, capped at 0xFFFFFFFF so the shift cannot wrap. For example, 512 elements request 2048
    /// bytes, and 1073741824 elements request 4294967295 bytes. qem's result is stored at offset 4.
    /// </summary>
    internal static unsafe Crafty.Engine.CMousePicker* MousePickerConstruct(Crafty.Engine.CMousePicker* picker, uint uiBufferSize)
    {
        *(int*)picker = (int)uiBufferSize;
        uint byteCount;
        if (uiBufferSize <= 1073741823u)
        {
            byteCount = uiBufferSize << 2;
        }
        else
        {
            byteCount = 4294967295u;
        }
        *(int*)((nint)picker + 4) = (int)qem(byteCount);
        return picker;
    }

    /// <summary>
    /// Hands the buffer pointer at offset 4 to qel. Nothing else in the picker is touched.
    /// </summary>
    internal static unsafe void MousePickerDestruct(Crafty.Engine.CMousePicker* picker)
    {
        qel((void*)(*(int*)((nint)picker + 4)));
    }

    /// <summary>
    /// Pops the projection matrix, switches back to the modelview matrix and flushes. It then
    /// leaves selection by requesting normal render mode, and stores the value glRenderMode returns
    /// at offset 8 before calling iom.
    /// </summary>
    internal static unsafe void MousePickerEnd(Crafty.Engine.CMousePicker* picker)
    {
        glMatrixMode(5889u);
        glPopMatrix();
        glMatrixMode(5888u);
        glFlush();
        *(int*)((nint)picker + 8) = glRenderMode(7168u);
        iom(picker);
    }

    /// <summary>
    /// Only a positive value at offset 8 counts as hits. Zero and negative results from
    /// glRenderMode both report no hits.
    /// </summary>
    internal static unsafe byte MousePickerHasHits(Crafty.Engine.CMousePicker* picker)
    {
        byte hasHits = (byte)(*(int*)((nint)picker + 8) > 0 ? 1 : 0);
        return hasHits;
    }

    /// <summary>
    /// When no hits were recorded, 0xFFFFFFFF is returned as a sentinel. Otherwise the word at
    /// offset 12 is returned; it is not written by this code.
    /// </summary>
    internal static unsafe uint MousePickerGetNearestHit(Crafty.Engine.CMousePicker* picker)
    {
        if (*(int*)((nint)picker + 8) > 0)
        {
            return (uint)(*(int*)((nint)picker + 12));
        }
        return 4294967295u;
    }

    internal static unsafe void ConfigurationSetValue(Crafty.Configuration.CConfiguration* configuration, Crafty.Types.CString* Group, Crafty.Types.CString* Name, Crafty.Types.CString* Value)
    {
        // ioy is called with the configuration and Group. The word it points to is passed on to
        // ioz together with Name and Value.
        ioz(*(int*)ioy((Crafty.Collections.mx*)configuration, Group), Name, Value);
    }

    /// <summary>
    /// hct runs on every call, before the memory is freed, and the freeing happens only when bit 0
    /// of flags is set.
    /// </summary>
    internal static unsafe void* ExceptionDeletingDestructor(Crafty.Types.CException* exception, uint flags)
    {
        hct(exception);
        if ((flags & 1u) != 0u)
        {
            delete((void*)exception);
        }
        return (void*)exception;
    }

    /// <summary>
    /// Writes a fixed default into every field from offset 0 through offset 79, except bytes 62 and
    /// 63, which are left unchanged. Bytes 22 to 25 and 26 to 29 are filled one byte at a time as
    /// two four-byte groups.
    /// </summary>
    internal static unsafe Crafty.Engine.COptions* OptionsConstruct(Crafty.Engine.COptions* options)
    {
        *(float*)options = 90f;
        *(float*)((nint)options + 4) = 1f;
        *(float*)((nint)options + 8) = 16384f;
        *(int*)((nint)options + 12) = 0;
        *(int*)((nint)options + 16) = 0;
        *(sbyte*)((nint)options + 20) = 1;
        *(sbyte*)((nint)options + 21) = 0;
        *(sbyte*)((nint)options + 22) = -1;
        *(sbyte*)((nint)options + 22 + 1) = -1;
        *(sbyte*)((nint)options + 22 + 2) = -1;
        *(sbyte*)((nint)options + 22 + 3) = 32;
        *(sbyte*)((nint)options + 26) = -128;
        *(sbyte*)((nint)options + 26 + 1) = -128;
        *(sbyte*)((nint)options + 26 + 2) = -1;
        *(sbyte*)((nint)options + 26 + 3) = 32;
        *(sbyte*)((nint)options + 30) = 1;
        *(sbyte*)((nint)options + 31) = 1;
        *(sbyte*)((nint)options + 32) = 1;
        *(sbyte*)((nint)options + 33) = 0;
        *(sbyte*)((nint)options + 34) = 0;
        *(sbyte*)((nint)options + 35) = 1;
        *(float*)((nint)options + 36) = 1024f;
        *(float*)((nint)options + 40) = 1536f;
        *(int*)((nint)options + 44) = 2;
        *(float*)((nint)options + 48) = 10f;
        *(sbyte*)((nint)options + 52) = 1;
        *(sbyte*)((nint)options + 53) = 1;
        *(sbyte*)((nint)options + 54) = 1;
        *(sbyte*)((nint)options + 55) = 1;
        *(sbyte*)((nint)options + 56) = 1;
        *(sbyte*)((nint)options + 57) = 1;
        *(sbyte*)((nint)options + 58) = 0;
        *(sbyte*)((nint)options + 59) = 0;
        *(sbyte*)((nint)options + 60) = 0;
        *(sbyte*)((nint)options + 61) = 0;
        *(float*)((nint)options + 64) = 256f;
        *(float*)((nint)options + 68) = 4f;
        *(sbyte*)((nint)options + 72) = 87;
        *(sbyte*)((nint)options + 73) = 83;
        *(sbyte*)((nint)options + 74) = 65;
        *(sbyte*)((nint)options + 75) = 68;
        *(int*)((nint)options + 76) = 0;
        return options;
    }

    internal static unsafe void OptionsDestruct(Crafty.Engine.COptions* options)
    {
    }

    /// <summary>
    /// Offset 4 acts as a guard: the buffer pointer at offset 8 goes to qel only when that value is
    /// zero or greater. A negative value skips the release.
    /// </summary>
    internal static unsafe void ReleaseBuffer(std.nf* value)
    {
        if (*(int*)((nint)value + 4) >= 0)
        {
            qel((void*)(*(int*)((nint)value + 8)));
        }
    }

    internal static unsafe void ReleaseBuffer(std.ng* value)
    {
        if (*(int*)((nint)value + 4) >= 0)
        {
            qel((void*)(*(int*)((nint)value + 8)));
        }
    }

    /// <summary>
    /// The hash keeps its list at offset 8. The end iterator pairs that list with the list's head
    /// node.
    /// </summary>
    internal static unsafe std.lm.lq* HashEnd(stdext.mh* hash, std.lm.lq* result)
    {
        std.lm* list = (std.lm*)((nint)hash + 8);
        *(int*)((nint)result + 4) = *(int*)((nint)list + 4);
        *(int*)result = (int)list;
        return result;
    }

    internal static unsafe Crafty.Collections.my* HashMapConstruct(Crafty.Collections.my* map)
    {
        // iqj receives the same object reinterpreted as the underlying hash type, and the map
        // itself is returned.
        iqj((stdext.nl*)map);
        return map;
    }

    internal static unsafe std.ls.lv* HashEnd(stdext.mi* hash, std.ls.lv* result)
    {
        std.ls* list = (std.ls*)((nint)hash + 8);
        *(int*)((nint)result + 4) = *(int*)((nint)list + 4);
        *(int*)result = (int)list;
        return result;
    }

    internal static unsafe std.ls.lv* HashFind(stdext.mi* hash, std.ls.lv* result, Crafty.Types.CString* _Keyval)
    {
        // iqn fills result. The same pointer is returned so calls can be chained.
        iqn(hash, result, _Keyval);
        return result;
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool ListIteratorEqual(std.lm.ln* iterator, std.lm.ln* _Right)
    {
        // Uses the same iterator layout and owner rule as the other list iterator comparisons:
        // both iterators need one nonzero owner before their nodes at offset 4 are compared.
        uint owner = (uint)(*(int*)iterator);
        if (owner == 0u || (int)owner != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (byte)(*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) != 0;
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool ListIteratorNotEqual(std.lm.ln* iterator, std.lm.ln* _Right)
    {
        uint owner = (uint)(*(int*)iterator);
        if (owner == 0u || (int)owner != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (byte)((byte)(*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) == 0 ? 1 : 0) != 0;
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool ListIteratorNotEqual(std.ls.lt* iterator, std.ls.lt* _Right)
    {
        uint owner = (uint)(*(int*)iterator);
        if (owner == 0u || (int)owner != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (byte)((byte)(*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) == 0 ? 1 : 0) != 0;
    }

    internal static unsafe void HashMapDestruct(stdext.nl* map)
    {
        iql((stdext.mi*)map);
    }

    /// <summary>
    /// The node comes from offset 4 of the stored position, and the owner is the list embedded at
    /// hash + 8. The owner is written only after its null check.
    /// </summary>
    internal static unsafe std.lm.lq* HashMakeIterator(stdext.mh* hash, std.lm.lq* result, stdext.mh._List_position* _Pos)
    {
        std.lm* list = (std.lm*)((nint)hash + 8);
        *(int*)result = 0;
        *(int*)((nint)result + 4) = *(int*)((nint)_Pos + 4);
        if (list == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)result = (int)list;
        return result;
    }

    /// <summary>
    /// Reads the element count kept at offset 16 of the hash.
    /// </summary>
    internal static unsafe uint HashSize(stdext.mh* hash)
    {
        return (uint)(*(int*)((nint)hash + 16));
    }

    /// <summary>
    /// The key sits at offset 0 of the stored value, so the value pointer is reused as the key
    /// pointer.
    /// </summary>
    internal static unsafe Crafty.Types.CString* KeyOf(std.ng* _Val)
    {
        return (Crafty.Types.CString*)_Val;
    }

    internal static unsafe std.lm.lq* ListEnd(std.lm* list, std.lm.lq* result)
    {
        *(int*)((nint)result + 4) = *(int*)((nint)list + 4);
        *(int*)result = (int)list;
        return result;
    }

    /// <summary>
    /// Position entries are 8 bytes, so the count is the byte distance shifted right by 3. For
    /// example, 0x1018 - 0x1000 = 24, which gives 3 entries. A null start gives 0.
    /// </summary>
    internal static unsafe uint PositionVectorSize(std.nn* vector)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            count = *(int*)((nint)vector + 8) - (int)first >> 3;
        }
        return (uint)count;
    }

    /// <summary>
    /// The index must be below the entry count. The entry address is start + _Pos * 8; for example,
    /// _Pos 3 gives start + 24.
    /// </summary>
    internal static unsafe stdext.mh._List_position* PositionVectorAt(std.nn* vector, uint _Pos)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        if (first == 0u || _Pos >= (uint)(*(int*)((nint)vector + 8) - (int)first >> 3))
        {
            _invalid_parameter_noinfo();
        }
        return (stdext.mh._List_position*)((int)(_Pos * 8u) + *(int*)((nint)vector + 4));
    }

    internal static unsafe std.ls.lv* HashMakeIterator(stdext.mi* hash, std.ls.lv* result, stdext.mi._List_position* _Pos)
    {
        std.ls* list = (std.ls*)((nint)hash + 8);
        *(int*)result = 0;
        *(int*)((nint)result + 4) = *(int*)((nint)_Pos + 4);
        if (list == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)result = (int)list;
        return result;
    }

    internal static unsafe uint HashSize(stdext.mi* hash)
    {
        return (uint)(*(int*)((nint)hash + 16));
    }

    internal static unsafe Crafty.Types.CString* KeyOf(std.ni* _Val)
    {
        return (Crafty.Types.CString*)_Val;
    }

    internal static unsafe std.ls.lv* ListEnd(std.ls* list, std.ls.lv* result)
    {
        *(int*)((nint)result + 4) = *(int*)((nint)list + 4);
        *(int*)result = (int)list;
        return result;
    }

    /// <summary>
    /// Counts 8-byte entries, in the same way as the other PositionVectorSize.
    /// </summary>
    internal static unsafe uint PositionVectorSize(std.np* vector)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            count = *(int*)((nint)vector + 8) - (int)first >> 3;
        }
        return (uint)count;
    }

    /// <summary>
    /// Uses the same bounds rule and 8-byte stride as the other PositionVectorAt.
    /// </summary>
    internal static unsafe stdext.mi._List_position* PositionVectorAt(std.np* vector, uint _Pos)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        if (first == 0u || _Pos >= (uint)(*(int*)((nint)vector + 8) - (int)first >> 3))
        {
            _invalid_parameter_noinfo();
        }
        return (stdext.mi._List_position*)((int)(_Pos * 8u) + *(int*)((nint)vector + 4));
    }

    /// <summary>
    /// Produces an iterator with no owner and no node. Passing it to the equality helpers calls
    /// _invalid_parameter_noinfo, because they require a nonzero owner.
    /// </summary>
    internal static unsafe std.lm.lq* ListIteratorConstruct(std.lm.lq* iterator)
    {
        *(int*)iterator = 0;
        *(int*)((nint)iterator + 4) = 0;
        return iterator;
    }

    internal static unsafe std.ls.lv* ListIteratorConstruct(std.ls.lv* iterator)
    {
        *(int*)iterator = 0;
        *(int*)((nint)iterator + 4) = 0;
        return iterator;
    }
}

/*
 * Low-level helpers that read and write engine structures directly through byte offsets, treating
 * every pointer slot as 4 bytes. They fill and copy pointer arrays for BSP entities, read fields
 * at fixed offsets, report fixed capability flags for the ENT, GL and IDST object kinds, and
 * maintain three doubly linked lists (primitives, faces, model instances). Each list iterator is a
 * pair: the owning list in its first word and the current node in its second. Face setup and
 * teardown allocate and free a face's colour and vector arrays together, and one shared index
 * buffer only ever grows. SetRootLOD rewrites per-mesh counts and per-model offsets inside the
 * loaded IDST header, and RenderIDSTInstance draws a visible instance in one or two passes.
 */
using Crafty.Collections;
using Crafty.Engine;
using Crafty.FileSystem;
using Crafty.Objects;
using Crafty.Primitives;
using Crafty.Types;
using std;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Crafty;

internal partial class Module1
{
    /// <summary>
    /// Writes the 4-byte value at _Val into _Count consecutive slots starting at _First, stepping 4
    /// bytes at a time. A zero count writes nothing. The iterator and range tags only select this
    /// overload and are not read.
    /// </summary>
    internal static unsafe void FillEntities(CBSPObject.CBSPEntity** _First, uint _Count, CBSPObject.CBSPEntity** _Val, std.random_access_iterator_tag iteratorCategory, _Range_checked_iterator_tag rangeCheck)
    {
        // Walks the destination. Each pass stores one value, lowers the count by one and advances
        // one slot, so a count of 3 fills _First[0] to _First[2].
        CBSPObject.CBSPEntity** current = _First;
        for (uint remaining = _Count; 0u < _Count; _Count = remaining)
        {
            *(int*)current = *(int*)_Val;
            remaining = _Count - 1u;
            current = (CBSPObject.CBSPEntity**)((nint)current + 4);
        }
    }

    /// <summary>
    /// Copies the entity-pair pointers in [_First, _Last) to _Dest and returns the slot just past
    /// the last one written. For example, _First = 0x1000 and _Last = 0x100C give 3 pointers, 12
    /// bytes copied and a result of _Dest + 12. The allocator is not used.
    /// </summary>
    internal static unsafe CBSPObject.CBSPEntityPair** CopyEntityPairs(CBSPObject.CBSPEntityPair** _First, CBSPObject.CBSPEntityPair** _Last, CBSPObject.CBSPEntityPair** _Dest, EntityPairAllocator* _Al)
    {
        // The byte distance shifted right by 2 gives the number of 4-byte slots, so the range must
        // hold whole slots and _Last must not come before _First.
        uint count = (uint)(int)(((nint)_Last - (nint)_First) >> 2);
        int byteCount = (int)count * 4;
        // The end pointer is computed before the copy, so an empty range simply returns _Dest
        // unchanged.
        CBSPObject.CBSPEntityPair** end = (CBSPObject.CBSPEntityPair**)((nint)byteCount + (nint)_Dest);
        if (count > 0u)
        {
            // memmove_s is given the copy length as the destination size, so the caller must
            // provide at least that many bytes at _Dest. A move is used, so overlapping source and
            // destination ranges are allowed.
            Module1.memmove_s((void*)_Dest, (uint)byteCount, (void*)_First, (uint)byteCount);
        }
        return end;
    }

    /// <summary>
    /// Same slot count, copy and end-pointer result as the entity-pair version, for entity
    /// pointers. An empty range returns _Dest without calling memmove_s.
    /// </summary>
    internal static unsafe CBSPObject.CBSPEntity** CopyEntities(CBSPObject.CBSPEntity** _First, CBSPObject.CBSPEntity** _Last, CBSPObject.CBSPEntity** _Dest, EntityAllocator* _Al)
    {
        uint count = (uint)(int)(((nint)_Last - (nint)_First) >> 2);
        int byteCount = (int)count * 4;
        CBSPObject.CBSPEntity** end = (CBSPObject.CBSPEntity**)((nint)byteCount + (nint)_Dest);
        if (count > 0u)
        {
            Module1.memmove_s((void*)_Dest, (uint)byteCount, (void*)_First, (uint)byteCount);
        }
        return end;
    }

    /// <summary>
    /// Writes the 4-byte value at _Val into _Count entity-pair slots from _First. This loop tests
    /// the remaining count before each store, so zero stores nothing.
    /// </summary>
    internal static unsafe void FillEntityPairs(CBSPObject.CBSPEntityPair** _First, uint _Count, CBSPObject.CBSPEntityPair** _Val, _Range_checked_iterator_tag rangeCheck)
    {
        CBSPObject.CBSPEntityPair** current = _First;
        for (uint remaining = _Count; 0u < remaining; remaining = _Count)
        {
            *(int*)current = *(int*)_Val;
            _Count = remaining - 1u;
            current = (CBSPObject.CBSPEntityPair**)((nint)current + 4);
        }
    }

    /// <summary>
    /// Entity-pointer fill without the iterator-category tag. Its effect matches the other
    /// FillEntities: _Count copies of *_Val, 4 bytes apart.
    /// </summary>
    internal static unsafe void FillEntities(CBSPObject.CBSPEntity** _First, uint _Count, CBSPObject.CBSPEntity** _Val, _Range_checked_iterator_tag rangeCheck)
    {
        CBSPObject.CBSPEntity** current = _First;
        for (uint remaining = _Count; 0u < remaining; remaining = _Count)
        {
            *(int*)current = *(int*)_Val;
            _Count = remaining - 1u;
            current = (CBSPObject.CBSPEntity**)((nint)current + 4);
        }
    }

    /// <summary>
    /// Tagged overload with the same result as the untagged CopyEntityPairs: a memmove of (_Last -
    /// _First) bytes and a return of _Dest plus that byte count. Neither the allocator nor the tags
    /// are read.
    /// </summary>
    internal static unsafe CBSPObject.CBSPEntityPair** CopyEntityPairs(CBSPObject.CBSPEntityPair** _First, CBSPObject.CBSPEntityPair** _Last, CBSPObject.CBSPEntityPair** _Dest, EntityPairAllocator* allocator, _Scalar_ptr_iterator_tag iteratorCategory, _Range_checked_iterator_tag rangeCheck)
    {
        uint count = (uint)(int)(((nint)_Last - (nint)_First) >> 2);
        int byteCount = (int)count * 4;
        CBSPObject.CBSPEntityPair** end = (CBSPObject.CBSPEntityPair**)((nint)byteCount + (nint)_Dest);
        if (count > 0u)
        {
            Module1.memmove_s((void*)_Dest, (uint)byteCount, (void*)_First, (uint)byteCount);
        }
        return end;
    }

    /// <summary>
    /// Tagged entity-pointer copy. It returns the destination end and skips the move when the range
    /// is empty.
    /// </summary>
    internal static unsafe CBSPObject.CBSPEntity** CopyEntities(CBSPObject.CBSPEntity** _First, CBSPObject.CBSPEntity** _Last, CBSPObject.CBSPEntity** _Dest, EntityAllocator* allocator, _Scalar_ptr_iterator_tag iteratorCategory, _Range_checked_iterator_tag rangeCheck)
    {
        uint count = (uint)(int)(((nint)_Last - (nint)_First) >> 2);
        int byteCount = (int)count * 4;
        CBSPObject.CBSPEntity** end = (CBSPObject.CBSPEntity**)((nint)byteCount + (nint)_Dest);
        if (count > 0u)
        {
            Module1.memmove_s((void*)_Dest, (uint)byteCount, (void*)_First, (uint)byteCount);
        }
        return end;
    }

    /// <summary>
    /// Passes through to FindLastCharacter with the same string and character arguments.
    /// </summary>
    internal static unsafe sbyte* strrchr(sbyte* _Str, int _Ch)
    {
        return Module1.FindLastCharacter(_Str, _Ch);
    }

    /// <summary>
    /// A property keeps its name string at offset 0, so the property pointer is reused as the name
    /// pointer.
    /// </summary>
    internal static unsafe CString* GetPropertyName(CProperty* property)
    {
        return (CString*)property;
    }

    /// <summary>
    /// The value string starts 12 bytes into the property, after the name string.
    /// </summary>
    internal static unsafe CString* GetPropertyValue(CProperty* property)
    {
        return (CString*)((nint)property + 12);
    }

    /// <summary>
    /// Reads the primitive pointer stored 24 bytes into the reference. The result may be null if
    /// that slot is empty.
    /// </summary>
    internal static unsafe CPrimitive* GetReferencedPrimitive(CReference* reference)
    {
        return *(CPrimitive**)((nint)reference + 24);
    }

    /// <summary>
    /// ENT objects report fixed flags: they can be opened and saved, but not browsed or exported.
    /// </summary>
    internal static unsafe EObjectType GetEntInfoType(CENTObject.CENTObjectInfo* info)
    {
        return EObjectType.ENT;
    }

    internal static unsafe byte EntInfoCanOpen(CENTObject.CENTObjectInfo* info)
    {
        return 1;
    }

    internal static unsafe byte EntInfoCanBrowse(CENTObject.CENTObjectInfo* info)
    {
        return 0;
    }

    internal static unsafe byte EntInfoCanSave(CENTObject.CENTObjectInfo* info)
    {
        return 1;
    }

    internal static unsafe byte EntInfoCanExport(CENTObject.CENTObjectInfo* info)
    {
        return 0;
    }

    internal static unsafe EObjectType GetEntObjectType(CENTObject* entObject)
    {
        return EObjectType.ENT;
    }

    /// <summary>
    /// The collection's primitive list starts 4 bytes in. An end iterator pairs that list with the
    /// list's head node, which is read from the list's second word.
    /// </summary>
    internal static unsafe PrimitiveList.Iterator* GetPrimitivesEnd(PrimitiveCollection* collection, PrimitiveList.Iterator* iterator)
    {
        PrimitiveList* list = (PrimitiveList*)((nint)collection + 4);
        *(int*)((nint)iterator + 4) = *(int*)((nint)list + 4);
        *(int*)iterator = (int)list;
        return iterator;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool PrimitiveIteratorsDiffer(PrimitiveList.Iterator* iterator, PrimitiveList.Iterator* _Right)
    {
        uint container = (uint)(*(int*)iterator);
        if (container == 0u || (int)container != *(int*)_Right)
        {
            Module1._invalid_parameter_noinfo();
        }
        // The nested byte conversions only negate the equality of the two node words.
        return (byte)((byte)((*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4)) ? 1 : 0) == 0 ? 1 : 0) != 0;
    }

    /// <summary>
    /// Primitive list nodes keep their next link at offset 0 and their stored primitive pointer at
    /// offset 8.
    /// </summary>
    internal static unsafe PrimitiveListNodeBase._Node** GetPrimitiveNodeNext(PrimitiveListNodeBase._Node* _Pnode)
    {
        return (PrimitiveListNodeBase._Node**)_Pnode;
    }

    internal static unsafe CPrimitive** GetPrimitiveNodeValue(PrimitiveListNodeBase._Node* _Pnode)
    {
        return (CPrimitive**)((nint)_Pnode + 8);
    }

    /// <summary>
    /// Builds the end iterator for a list: the first word points to the list and the second to the
    /// head node held at list + 4.
    /// </summary>
    internal static unsafe PrimitiveList.Iterator* PrimitiveListEnd(PrimitiveList* list, PrimitiveList.Iterator* iterator)
    {
        *(int*)((nint)iterator + 4) = *(int*)((nint)list + 4);
        *(int*)iterator = (int)list;
        return iterator;
    }

    /// <summary>
    /// The property vector keeps a first-element pointer at +4 and an end pointer at +8. A null
    /// first pointer means no storage, so the count is 0. Otherwise 0x2000 and 0x2010 give (16
    /// &gt;&gt; 2) = 4 properties.
    /// </summary>
    internal static unsafe uint GetPropertyCount(PropertyVector* vector)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            count = (*(int*)((nint)vector + 8) - (int)first) >> 2;
        }
        return (uint)count;
    }

    /// <summary>
    /// Checks the bounds against the same (end - first) / 4 count. A missing buffer or a _Pos at or
    /// past the count is reported through _invalid_parameter_noinfo, and the address is still
    /// computed afterwards.
    /// </summary>
    internal static unsafe CProperty** GetPropertyAt(PropertyVector* vector, uint _Pos)
    {
        uint first = (uint)(*(int*)((nint)vector + 4));
        if (first == 0u || _Pos >= (uint)((*(int*)((nint)vector + 8) - (int)first) >> 2))
        {
            Module1._invalid_parameter_noinfo();
        }
        // The address of element _Pos is first + _Pos * 4. For example, _Pos 2 with first 0x2000
        // gives 0x2008.
        return (CProperty**)((int)(_Pos * 4u) + *(int*)((nint)vector + 4));
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool PrimitiveIteratorsEqual(PrimitiveList.Iterator* iterator, PrimitiveList.Iterator* _Right)
    {
        uint container = (uint)(*(int*)iterator);
        if (container == 0u || (int)container != *(int*)_Right)
        {
            Module1._invalid_parameter_noinfo();
        }
        return (byte)((*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4)) ? 1 : 0) != 0;
    }

    /// <summary>
    /// Stores the node first and the owner last. A null list is reported through
    /// _invalid_parameter_noinfo before its value is written to the owner word.
    /// </summary>
    internal static unsafe PrimitiveList.Iterator* ConstructPrimitiveIterator(PrimitiveList.Iterator* iterator, PrimitiveListNodeBase._Node* _Pnode, PrimitiveList* _Plist)
    {
        *(int*)iterator = 0;
        *(int*)((nint)iterator + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            Module1._invalid_parameter_noinfo();
        }
        *(int*)iterator = (int)_Plist;
        return iterator;
    }

    /// <summary>
    /// Clears the owner word, which leaves the iterator attached to no list. The comparison helpers
    /// report such an iterator when it is on the left side.
    /// </summary>
    internal static unsafe PrimitiveIteratorBase* InitializePrimitiveIteratorBase(PrimitiveIteratorBase* iteratorBase)
    {
        *(int*)iteratorBase = 0;
        return iteratorBase;
    }

    /// <summary>
    /// GL objects can be opened, browsed and exported, but not saved.
    /// </summary>
    internal static unsafe EObjectType GetGLInfoType(CGLObject.CGLObjectInfo* info)
    {
        return EObjectType.GL;
    }

    internal static unsafe byte GLInfoCanOpen(CGLObject.CGLObjectInfo* info)
    {
        return 1;
    }

    internal static unsafe byte GLInfoCanBrowse(CGLObject.CGLObjectInfo* info)
    {
        return 1;
    }

    internal static unsafe byte GLInfoCanSave(CGLObject.CGLObjectInfo* info)
    {
        return 0;
    }

    internal static unsafe byte GLInfoCanExport(CGLObject.CGLObjectInfo* info)
    {
        return 1;
    }

    internal static unsafe EObjectType GetGLObjectType(CGLObject* glObject)
    {
        return EObjectType.GL;
    }

    /// <summary>
    /// Sets up a face for uiVertexCount vertices. The count is stored at +0, a colour array pointer
    /// at +4 and a vector array pointer at +8.
    /// </summary>
    internal static unsafe CGLObject.CFace* ConstructFace(CGLObject.CFace* face, uint uiVertexCount)
    {
        *(int*)face = (int)uiVertexCount;
        uint colorSize;
        // 1431655765 * 3 is the largest product that fits in 32 bits, so larger counts ask for
        // uint.MaxValue bytes instead of a size that has wrapped around.
        if (uiVertexCount <= 1431655765u)
        {
            colorSize = uiVertexCount * 3u;
        }
        else
        {
            colorSize = uint.MaxValue;
        }
        CColor3* allocatedColors = (CColor3*)Module1.AllocateArray(colorSize);
        CColor3* colors;
        // If this step throws, the catch frees the colour array just allocated before rethrowing,
        // so it is not lost.
        try
        {
            colors = allocatedColors;
        }
        catch
        {
            Module1.FreeArray((void*)allocatedColors);
            throw;
        }
        *(int*)((nint)face + 4) = (int)colors;
        // The vector size is based on the count read back from the face, which equals
        // uiVertexCount.
        uint vertexCount = (uint)(*(int*)face);
        uint vectorSize;
        // 357913941 * 12 still fits in 32 bits. Above that count the size saturates to
        // uint.MaxValue, as with the colours.
        if (vertexCount <= 357913941u)
        {
            vectorSize = vertexCount * 12u;
        }
        else
        {
            vectorSize = uint.MaxValue;
        }
        CVector3* allocatedVectors = (CVector3*)Module1.AllocateArray(vectorSize);
        CVector3* vectors;
        try
        {
            vectors = allocatedVectors;
        }
        catch
        {
            Module1.FreeArray((void*)allocatedVectors);
            throw;
        }
        *(int*)((nint)face + 8) = (int)vectors;
        return face;
    }

    /// <summary>
    /// Frees both per-vertex arrays but not the face itself, unlike DeleteFace.
    /// </summary>
    internal static unsafe void DestroyFace(CGLObject.CFace* face)
    {
        Module1.FreeArray(*(void**)((nint)face + 4));
        Module1.FreeArray(*(void**)((nint)face + 8));
    }

    /// <summary>
    /// A GL object counts as loaded when its word at +12 is non-zero.
    /// </summary>
    internal static unsafe byte IsGLObjectLoaded(CGLObject* glObject)
    {
        return (byte)((*(int*)((nint)glObject + 12) == 0) ? 0 : 1);
    }

    /// <summary>
    /// Frees the face's colour and vector arrays. When bit 0 of flags is set it also frees the
    /// face's own memory. The pointer is returned either way, so after a flagged call it must not
    /// be used again.
    /// </summary>
    internal static unsafe void* DeleteFace(CGLObject.CFace* face, uint flags)
    {
        Module1.FreeArray(*(void**)((nint)face + 4));
        Module1.FreeArray(*(void**)((nint)face + 8));
        if ((flags & 1u) != 0u)
        {
            Module1.delete((void*)face);
        }
        return (void*)face;
    }

    internal static unsafe FaceCollectionBase* ConstructFaceCollectionBase(FaceCollectionBase* collection)
    {
        return collection;
    }

    /// <summary>
    /// A face collection keeps its element count at +12, so empty means that count is 0.
    /// </summary>
    internal static unsafe byte IsFaceCollectionEmpty(FaceCollection* collection)
    {
        return (byte)((*(int*)((nint)collection + 12) == 0) ? 1 : 0);
    }

    internal static unsafe uint GetFaceCount(FaceCollection* collection)
    {
        return (uint)(*(int*)((nint)collection + 12));
    }

    /// <summary>
    /// The face list starts 4 bytes into the collection. The end iterator pairs that list with its
    /// head node.
    /// </summary>
    internal static unsafe FaceList.Iterator* GetFacesEnd(FaceCollection* collection, FaceList.Iterator* iterator)
    {
        FaceList* list = (FaceList*)((nint)collection + 4);
        *(int*)((nint)iterator + 4) = *(int*)((nint)list + 4);
        *(int*)iterator = (int)list;
        return iterator;
    }

    internal static unsafe void DestroyFaceCollectionBase(FaceCollectionBase* collection)
    {
    }

    /// <summary>
    /// A new list gets its head node from CreateFaceListHead and a size of 0. The other face list
    /// helpers read this head at +4 and this size at +8.
    /// </summary>
    internal static unsafe FaceList* ConstructFaceList(FaceList* list)
    {
        *(int*)((nint)list + 4) = (int)Module1.CreateFaceListHead(list);
        *(int*)((nint)list + 8) = 0;
        return list;
    }

    /// <summary>
    /// Teardown is handed entirely to TidyFaceList.
    /// </summary>
    internal static unsafe void DestroyFaceList(FaceList* list)
    {
        Module1.TidyFaceList(list);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool FaceIteratorsDiffer(FaceList.ConstIterator* iterator, FaceList.ConstIterator* _Right)
    {
        uint container = (uint)(*(int*)iterator);
        if (container == 0u || (int)container != *(int*)_Right)
        {
            Module1._invalid_parameter_noinfo();
        }
        return (byte)((byte)((*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4)) ? 1 : 0) == 0 ? 1 : 0) != 0;
    }

    /// <summary>
    /// Two overloads build the same end iterator, for the mutable and the const iterator type. Both
    /// hold the list at word 0 and the head node at word 1.
    /// </summary>
    internal static unsafe FaceList.Iterator* FaceListEnd(FaceList* list, FaceList.Iterator* iterator)
    {
        *(int*)((nint)iterator + 4) = *(int*)((nint)list + 4);
        *(int*)iterator = (int)list;
        return iterator;
    }

    internal static unsafe FaceList.ConstIterator* FaceListEnd(FaceList* list, FaceList.ConstIterator* iterator)
    {
        *(int*)((nint)iterator + 4) = *(int*)((nint)list + 4);
        *(int*)iterator = (int)list;
        return iterator;
    }

    /// <summary>
    /// The node count is the word at +8, which ConstructFaceList sets to 0.
    /// </summary>
    internal static unsafe uint GetFaceListSize(FaceList* list)
    {
        return (uint)(*(int*)((nint)list + 8));
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool IsFaceListEmpty(FaceList* list)
    {
        return (byte)((*(int*)((nint)list + 8) == 0) ? 1 : 0) != 0;
    }

    internal static unsafe FaceListValueBase* ConstructFaceListValueBase(FaceListValueBase* valueBase, FaceAllocator* _Al)
    {
        return valueBase;
    }

    internal static unsafe FaceAllocator* ConstructFaceAllocator(FaceAllocator* allocator)
    {
        return allocator;
    }

    [SpecialName]
    internal static unsafe FaceAllocator* ConstructFaceAllocator(FaceAllocator* allocator, FaceAllocator* other)
    {
        return allocator;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool FaceIteratorsEqual(FaceList.ConstIterator* iterator, FaceList.ConstIterator* _Right)
    {
        uint container = (uint)(*(int*)iterator);
        if (container == 0u || (int)container != *(int*)_Right)
        {
            Module1._invalid_parameter_noinfo();
        }
        return (byte)((*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4)) ? 1 : 0) != 0;
    }

    /// <summary>
    /// Face list nodes keep the next link at +0, the previous link at +4 and the face pointer at
    /// +8.
    /// </summary>
    internal static unsafe FaceListNodeBase._Node** GetFaceNodeNext(FaceListNodeBase._Node* _Pnode)
    {
        return (FaceListNodeBase._Node**)_Pnode;
    }

    internal static unsafe FaceListNodeBase._Node** GetFaceNodePrevious(FaceListNodeBase._Node* _Pnode)
    {
        return (FaceListNodeBase._Node**)((nint)_Pnode + 4);
    }

    internal static unsafe CGLObject.CFace** GetFaceNodeValue(FaceListNodeBase._Node* _Pnode)
    {
        return (CGLObject.CFace**)((nint)_Pnode + 8);
    }

    internal static unsafe FaceListPointerBase* ConstructFaceListPointerBase(FaceListPointerBase* pointerBase, FaceAllocator* _Al)
    {
        return pointerBase;
    }

    /// <summary>
    /// Releases one node with delete. The count argument is ignored, so each call frees a single
    /// node allocation.
    /// </summary>
    internal static unsafe void DeallocateFaceNode(FaceNodeAllocator* allocator, FaceListNodeBase._Node* _Ptr, uint count)
    {
        Module1.delete((void*)_Ptr);
    }

    internal static unsafe void DestroyFaceNode(FaceNodeAllocator* allocator, FaceListNodeBase._Node* _Ptr)
    {
    }

    /// <summary>
    /// Copies a node pointer into _Ptr only when _Ptr is non-null. A null target is skipped without
    /// writing anything.
    /// </summary>
    internal static unsafe void ConstructFaceNodePointer(FaceNodePointerAllocator* allocator, FaceListNodeBase._Node** _Ptr, FaceListNodeBase._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal static unsafe void DestroyFaceNodePointer(FaceNodePointerAllocator* allocator, FaceListNodeBase._Node** _Ptr)
    {
    }

    /// <summary>
    /// Same construction order as the primitive iterator: the owner is cleared, the node is set, a
    /// null list is reported, and then the owner is stored.
    /// </summary>
    internal static unsafe FaceList.Iterator* ConstructFaceIterator(FaceList.Iterator* iterator, FaceListNodeBase._Node* _Pnode, FaceList* _Plist)
    {
        *(int*)iterator = 0;
        *(int*)((nint)iterator + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            Module1._invalid_parameter_noinfo();
        }
        *(int*)iterator = (int)_Plist;
        return iterator;
    }

    internal static unsafe FaceList.ConstIterator* ConstructFaceConstIterator(FaceList.ConstIterator* iterator, FaceListNodeBase._Node* _Pnode, FaceList* _Plist)
    {
        *(int*)iterator = 0;
        *(int*)((nint)iterator + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            Module1._invalid_parameter_noinfo();
        }
        *(int*)iterator = (int)_Plist;
        return iterator;
    }

    /// <summary>
    /// Returns the node word of a const iterator.
    /// </summary>
    internal static unsafe FaceListNodeBase._Node* GetFaceIteratorNode(FaceList.ConstIterator* iterator)
    {
        return *(FaceListNodeBase._Node**)((nint)iterator + 4);
    }

    internal static unsafe FaceIteratorBase* InitializeFaceIteratorBase(FaceIteratorBase* iteratorBase)
    {
        *(int*)iteratorBase = 0;
        return iteratorBase;
    }

    internal static unsafe FaceListNodeBase* ConstructFaceListNodeBase(FaceListNodeBase* nodeBase, FaceAllocator* _Al)
    {
        return nodeBase;
    }

    /// <summary>
    /// 1073741823 is 4294967295 / 4 rounded down, the largest element count whose 4-byte slots fit
    /// in a 32-bit byte size. It is returned whatever the list holds.
    /// </summary>
    internal static unsafe uint GetFaceListMaxSize(FaceList* list)
    {
        return 1073741823u;
    }

    /// <summary>
    /// Stores a face pointer into the slot only when the slot pointer is non-null.
    /// </summary>
    internal static unsafe void ConstructFacePointer(FaceAllocator* allocator, CGLObject.CFace** _Ptr, CGLObject.CFace** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal static unsafe uint GetFaceAllocatorMaxSize(FaceAllocator* allocator)
    {
        return 1073741823u;
    }

    internal static unsafe FaceNodePointerAllocator* ConstructFaceNodePointerAllocator(FaceNodePointerAllocator* allocator, FaceAllocator* other)
    {
        return allocator;
    }

    /// <summary>
    /// Node and node-pointer release does no work. Only DeallocateFaceNode frees memory.
    /// </summary>
    internal static unsafe void ReleaseFaceNode(FaceListNodeBase._Node* _Ptr)
    {
    }

    internal static unsafe void StoreFaceNodePointer(FaceListNodeBase._Node** _Ptr, FaceListNodeBase._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal static unsafe void ReleaseFaceNodePointer(FaceListNodeBase._Node** _Ptr)
    {
    }

    internal static unsafe FaceNodeAllocator* ConstructFaceNodeAllocator(FaceNodeAllocator* allocator, FaceAllocator* other)
    {
        return allocator;
    }

    /// <summary>
    /// Copies a face pointer into the slot at _Ptr. A null slot pointer leaves memory untouched.
    /// </summary>
    internal static unsafe void StoreFacePointer(CGLObject.CFace** _Ptr, CGLObject.CFace** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    /// <summary>
    /// Multiplies by about pi / 180, so 180 degrees becomes about 3.14159 radians. The product is
    /// computed in double and then narrowed to float.
    /// </summary>
    internal static float DegreesToRadians(float sAngle)
    {
        return (float)((double)sAngle * 0.017453293005625408);
    }

    /// <summary>
    /// The material colour starts at byte 29 of the material, an offset that is not 4-byte aligned.
    /// </summary>
    internal static unsafe CColor4* GetMaterialColor(CMaterial* material)
    {
        return (CColor4*)((nint)material + 29);
    }

    /// <summary>
    /// The material kind is the first word. Kinds 2 and 3 report 0 (not opaque), and every other
    /// value reports 1.
    /// </summary>
    internal static unsafe byte IsMaterialOpaque(CMaterial* material)
    {
        switch (*(int*)material)
        {
            case 2:
            case 3:
                return 0;
        }
        return 1;
    }

    internal static unsafe CColor4* GetOptionsColor(COptions* options)
    {
        return (CColor4*)((nint)options + 26);
    }

    /// <summary>
    /// The lighting switch is the byte at +20 of the light manager.
    /// </summary>
    internal static unsafe byte IsLightingEnabled(CLightManager* lightManager)
    {
        return *(byte*)((nint)lightManager + 20);
    }

    /// <summary>
    /// The mesh's part collection is embedded 84 bytes into the mesh.
    /// </summary>
    internal static unsafe MeshPartCollection* GetMeshParts(CMesh* mesh)
    {
        return (MeshPartCollection*)((nint)mesh + 84);
    }

    /// <summary>
    /// Keeps one shared ushort index buffer at least uiIndexBufferCount entries long. It only ever
    /// grows. For example, a capacity of 100 and a request of 250 set the capacity to 250 and
    /// allocate 500 bytes, while a request of 80 changes nothing.
    /// </summary>
    internal static unsafe void EnsureIndexBuffer(uint uiIndexBufferCount)
    {
        if (Module1.indexBufferCapacity < uiIndexBufferCount)
        {
            // The capacity is updated and the old buffer freed before the new one is allocated, so
            // the old indices are not kept.
            Module1.indexBufferCapacity = uiIndexBufferCount;
            Module1.FreeArray((void*)Module1.indexBuffer);
            uint capacity = Module1.indexBufferCapacity;
            uint size;
            // Doubling for 2-byte entries saturates to uint.MaxValue above 2147483647 instead of
            // wrapping around.
            if (capacity <= 2147483647u)
            {
                size = capacity << 1;
            }
            else
            {
                size = uint.MaxValue;
            }
            Module1.indexBuffer = (ushort*)Module1.AllocateArray(size);
        }
    }

    /// <summary>
    /// A model counts as loaded when its byte at +28 is non-zero.
    /// </summary>
    internal static unsafe byte IsModelLoaded(CModel* model)
    {
        return *(byte*)((nint)model + 28);
    }

    internal static unsafe ModelInstanceCollectionBase* ConstructModelInstanceCollectionBase(ModelInstanceCollectionBase* collection)
    {
        return collection;
    }

    /// <summary>
    /// IDST objects can be opened and browsed, but not saved or exported.
    /// </summary>
    internal static unsafe EObjectType GetIDSTInfoType(CIDSTObject.CIDSTObjectInfo* info)
    {
        return EObjectType.IDST;
    }

    internal static unsafe byte IDSTInfoCanOpen(CIDSTObject.CIDSTObjectInfo* info)
    {
        return 1;
    }

    internal static unsafe byte IDSTInfoCanBrowse(CIDSTObject.CIDSTObjectInfo* info)
    {
        return 1;
    }

    internal static unsafe byte IDSTInfoCanSave(CIDSTObject.CIDSTObjectInfo* info)
    {
        return 0;
    }

    internal static unsafe byte IDSTInfoCanExport(CIDSTObject.CIDSTObjectInfo* info)
    {
        return 0;
    }

    /// <summary>
    /// Allocates a 60-byte IDST object and constructs it with the file system and material manager.
    /// A failed allocation returns null. If the constructor throws, the raw memory is deleted and
    /// the exception rethrown.
    /// </summary>
    internal static unsafe CObject* CreateIDSTObject(CIDSTObject.CIDSTObjectInfo* info, CFileSystem* pFileSystem, CMaterialManager* pMaterialManager)
    {
        CIDSTObject* allocated = (CIDSTObject*)Module1.@new(60u);
        CIDSTObject* idstObject;
        try
        {
            idstObject = ((allocated == null) ? ((CIDSTObject*)0) : Module1.ConstructIDSTObject(allocated, pFileSystem, pMaterialManager));
        }
        catch
        {
            Module1.delete((void*)allocated);
            throw;
        }
        return (CObject*)idstObject;
    }

    internal static unsafe EObjectType GetIDSTObjectType(CIDSTObject* idstObject)
    {
        return EObjectType.IDST;
    }

    /// <summary>
    /// Returns 0 when the word at +48 is 0. Otherwise it follows self-relative offsets from the
    /// header at +56: the body-part table at header + *(header + 32) with 8-byte entries, then that
    /// body part's sub-model table at part + *(part + 4), also with 8-byte entries. The result is
    /// the sub-model entry's first word.
    /// </summary>
    internal static unsafe uint GetSubModelEntry(CIDSTObject* idstObject, uint uiBodyPart, uint uiSubModel)
    {
        if (*(int*)((nint)idstObject + 48) != 0)
        {
            CIDSTObject.SIDSOHeader* header = *(CIDSTObject.SIDSOHeader**)((nint)idstObject + 56);
            // For example, with a table offset of 0x100, uiBodyPart 2 resolves to header + 0x100 +
            // 16. Neither index is range-checked.
            CIDSTObject.SIDSOBodyPart* bodyPart = (CIDSTObject.SIDSOBodyPart*)((int)(uiBodyPart * 8u) + (nint)(*(int*)((nint)header + 32)) + (nint)header);
            return (uint)(*(int*)((int)(uiSubModel * 8u) + (nint)(*(int*)((nint)bodyPart + 4)) + (nint)bodyPart));
        }
        else
        {
            return 0u;
        }
    }

    /// <summary>
    /// Returns the option byte stored at +32 of the IDST object.
    /// </summary>
    internal static unsafe byte GetIDSTObjectOption(CIDSTObject* idstObject)
    {
        return *(byte*)((nint)idstObject + 32);
    }

    /// <summary>
    /// For one level of detail, rewrites the header at +48 in place. Every mesh gets its vertex
    /// count for that level and its first vertex within its model, and every model gets its total
    /// vertex count and its start offsets in two shared data areas. The header must already be
    /// loaded, and iRootLOD is not range-checked.
    /// </summary>
    internal static unsafe void SetRootLOD(CIDSTObject* idstObject, int iRootLOD)
    {
        CIDSTObject.SIDSTHeader* header = *(CIDSTObject.SIDSTHeader**)((nint)idstObject + 48);
        int vertexDataOffset = 0;
        int bodyPartIndex = 0;
        int extraDataOffset = 0;
        // The header holds the body-part count at +232 and a table offset at +236. Each body part
        // is a 16-byte record found at header + *(header + 236) + index * 16.
        if (0 < *(int*)((nint)header + 232))
        {
            CIDSTObject.SIDSTHeader* bodyPartTable = (CIDSTObject.SIDSTHeader*)((nint)header + 236);
            int bodyPartOffset = 0;
            do
            {
                // The table pointer stays fixed. Stepping bodyPartOffset by 16 moves between
                // body-part records.
                CIDSTObject.SIDSTBodyPart* bodyPart = (CIDSTObject.SIDSTBodyPart*)(*(int*)bodyPartTable + bodyPartOffset + (nint)header);
                int modelIndex = 0;
                // A body part holds its model count at +4 and its model table offset at +12.
                // Models are 148-byte records located relative to the body part.
                if (0 < *(int*)((nint)bodyPart + 4))
                {
                    CIDSTObject.SIDSTBodyPart* modelTable = (CIDSTObject.SIDSTBodyPart*)((nint)bodyPart + 12);
                    int modelOffset = 0;
                    do
                    {
                        CIDSTObject.SIDSTModel* model = (CIDSTObject.SIDSTModel*)(*(int*)modelTable + modelOffset + (nint)bodyPart);
                        int vertexCount = 0;
                        int meshIndex = 0;
                        // A model holds its mesh count at +72 and its mesh table offset at +76.
                        // Meshes are 116-byte records located relative to the model.
                        if (0 < *(int*)((nint)model + 72))
                        {
                            CIDSTObject.SIDSTModel* meshTable = (CIDSTObject.SIDSTModel*)((nint)model + 76);
                            // The per-level vertex counts start 52 bytes into each mesh, one
                            // 4-byte slot per level, so level 2 is read from +60.
                            int lodOffset = iRootLOD * 4 + 52;
                            int meshOffset = 0;
                            do
                            {
                                CIDSTObject.SIDSTMesh* mesh = (CIDSTObject.SIDSTMesh*)(meshOffset + (nint)model + *(int*)meshTable);
                                *(int*)((nint)mesh + 8) = *(int*)(lodOffset + (nint)mesh);
                                *(int*)((nint)mesh + 12) = vertexCount;
                                vertexCount += *(int*)((nint)mesh + 8);
                                meshIndex++;
                                meshOffset += 116;
                            }
                            while (meshIndex < *(int*)((nint)model + 72));
                        }
                        *(int*)((nint)model + 80) = vertexCount;
                        *(int*)((nint)model + 84) = vertexDataOffset;
                        *(int*)((nint)model + 88) = extraDataOffset;
                        vertexDataOffset = vertexCount * 48 + vertexDataOffset;
                        extraDataOffset = vertexCount * 16 + extraDataOffset;
                        modelIndex++;
                        modelOffset += 148;
                    }
                    while (modelIndex < *(int*)((nint)bodyPart + 4));
                }
                bodyPartIndex++;
                bodyPartOffset += 16;
            }
            while (bodyPartIndex < *(int*)((nint)header + 232));
        }
    }

    /// <summary>
    /// Draws one instance unless its cull flag for uiCullIndex is set. The flags are bytes starting
    /// at Instance + 50, one per cull index.
    /// </summary>
    internal static unsafe void RenderIDSTInstance(CIDSTObject* idstObject, COptions* Options, CVector3* CameraPosition, CFrustum* Frustum, CModelInstance* Instance, uint uiCullIndex)
    {
        if (*(byte*)((nint)(int)uiCullIndex + (nint)Instance + 50) == 0)
        {
            // When the object's byte at +28 is set, it draws two passes with OpenGL depth testing
            // (GL_DEPTH_TEST, GL_LEQUAL), plus front-face culling (GL_CULL_FACE, GL_FRONT) when
            // the options byte at +30 is set.
            if (*(byte*)((nint)idstObject + 28) != 0)
            {
                Module1.glEnable(2929u);
                Module1.glDepthFunc(515u);
                if (*(byte*)((nint)Options + 30) != 0)
                {
                    Module1.glEnable(2884u);
                    Module1.glCullFace(1028u);
                }
                *(int*)((nint)Options + 76) = 0;
                Module1.RenderIDSTObjectPass(idstObject, Options, CameraPosition, Frustum, Instance);
                *(int*)((nint)Options + 76) = 1;
                Module1.RenderIDSTObjectPass(idstObject, Options, CameraPosition, Frustum, Instance);
                if (*(byte*)((nint)Options + 30) != 0)
                {
                    // Culling and depth testing are switched off again in reverse order, so the GL
                    // state after the call matches the state these branches started from.
                    Module1.glDisable(2884u);
                }
                Module1.glDisable(2929u);
            }
            else
            {
                // A single pass uses whatever the options word at +76 already holds.
                Module1.RenderIDSTObjectPass(idstObject, Options, CameraPosition, Frustum, Instance);
            }
        }
    }

    /// <summary>
    /// A model-instance collection keeps its element count at +12, so empty means that word is 0.
    /// </summary>
    internal static unsafe byte IsModelInstanceCollectionEmpty(ModelInstanceCollection* collection)
    {
        return (byte)((*(int*)((nint)collection + 12) == 0) ? 1 : 0);
    }

    internal static unsafe uint GetModelInstanceCount(ModelInstanceCollection* collection)
    {
        return (uint)(*(int*)((nint)collection + 12));
    }

    internal static unsafe void DestroyModelInstanceCollectionBase(ModelInstanceCollectionBase* collection)
    {
    }

    /// <summary>
    /// Gets the head node from CreateModelInstanceListHead and sets the size word at +8 to 0, the
    /// same layout as the face list.
    /// </summary>
    internal static unsafe ModelInstanceList* ConstructModelInstanceList(ModelInstanceList* list)
    {
        *(int*)((nint)list + 4) = (int)Module1.CreateModelInstanceListHead(list);
        *(int*)((nint)list + 8) = 0;
        return list;
    }

    /// <summary>
    /// Teardown is handed entirely to TidyModelInstanceList.
    /// </summary>
    internal static unsafe void DestroyModelInstanceList(ModelInstanceList* list)
    {
        Module1.TidyModelInstanceList(list);
    }

    /// <summary>
    /// The end iterator pairs the list with its head node, which is read from list + 4.
    /// </summary>
    internal static unsafe ModelInstanceList.Iterator* ModelInstanceListEnd(ModelInstanceList* list, ModelInstanceList.Iterator* iterator)
    {
        *(int*)((nint)iterator + 4) = *(int*)((nint)list + 4);
        *(int*)iterator = (int)list;
        return iterator;
    }

    internal static unsafe uint GetModelInstanceListSize(ModelInstanceList* list)
    {
        return (uint)(*(int*)((nint)list + 8));
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool ModelInstanceIteratorsDiffer(ModelInstanceList.ConstIterator* iterator, ModelInstanceList.ConstIterator* _Right)
    {
        uint container = (uint)(*(int*)iterator);
        if (container == 0u || (int)container != *(int*)_Right)
        {
            Module1._invalid_parameter_noinfo();
        }
        return (byte)((byte)((*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4)) ? 1 : 0) == 0 ? 1 : 0) != 0;
    }

    /// <summary>
    /// Model-instance nodes keep the next link at +0, the previous link at +4 and the instance
    /// pointer at +8.
    /// </summary>
    internal static unsafe ModelInstanceListNodeBase._Node** GetModelInstanceNodeNext(ModelInstanceListNodeBase._Node* _Pnode)
    {
        return (ModelInstanceListNodeBase._Node**)_Pnode;
    }

    internal static unsafe CModelInstance** GetModelInstanceNodeValue(ModelInstanceListNodeBase._Node* _Pnode)
    {
        return (CModelInstance**)((nint)_Pnode + 8);
    }

    internal static unsafe ModelInstanceList.ConstIterator* ModelInstanceListEnd(ModelInstanceList* list, ModelInstanceList.ConstIterator* iterator)
    {
        *(int*)((nint)iterator + 4) = *(int*)((nint)list + 4);
        *(int*)iterator = (int)list;
        return iterator;
    }

    /// <summary>
    /// A list is empty when the node count at +8 is 0.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool IsModelInstanceListEmpty(ModelInstanceList* list)
    {
        return (byte)((*(int*)((nint)list + 8) == 0) ? 1 : 0) != 0;
    }

    internal static unsafe ModelInstanceListValueBase* ConstructModelInstanceListValueBase(ModelInstanceListValueBase* valueBase, ModelInstanceAllocator* _Al)
    {
        return valueBase;
    }

    internal static unsafe ModelInstanceAllocator* ConstructModelInstanceAllocator(ModelInstanceAllocator* allocator)
    {
        return allocator;
    }

    /// <summary>
    /// The owner is cleared and the node stored first. The list is written last, after a null list
    /// has been reported.
    /// </summary>
    internal static unsafe ModelInstanceList.Iterator* ConstructModelInstanceIterator(ModelInstanceList.Iterator* iterator, ModelInstanceListNodeBase._Node* _Pnode, ModelInstanceList* _Plist)
    {
        *(int*)iterator = 0;
        *(int*)((nint)iterator + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            Module1._invalid_parameter_noinfo();
        }
        *(int*)iterator = (int)_Plist;
        return iterator;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool ModelInstanceIteratorsEqual(ModelInstanceList.ConstIterator* iterator, ModelInstanceList.ConstIterator* _Right)
    {
        uint container = (uint)(*(int*)iterator);
        if (container == 0u || (int)container != *(int*)_Right)
        {
            Module1._invalid_parameter_noinfo();
        }
        return (byte)((*(int*)((nint)iterator + 4) == *(int*)((nint)_Right + 4)) ? 1 : 0) != 0;
    }

    internal static unsafe ModelInstanceListNodeBase._Node** GetModelInstanceNodePrevious(ModelInstanceListNodeBase._Node* _Pnode)
    {
        return (ModelInstanceListNodeBase._Node**)((nint)_Pnode + 4);
    }

    internal static unsafe ModelInstanceListPointerBase* ConstructModelInstanceListPointerBase(ModelInstanceListPointerBase* pointerBase, ModelInstanceAllocator* _Al)
    {
        return pointerBase;
    }

    /// <summary>
    /// Frees one node with delete, whatever count is passed.
    /// </summary>
    internal static unsafe void DeallocateModelInstanceNode(ModelInstanceNodeAllocator* allocator, ModelInstanceListNodeBase._Node* _Ptr, uint count)
    {
        Module1.delete((void*)_Ptr);
    }

    internal static unsafe void DestroyModelInstanceNode(ModelInstanceNodeAllocator* allocator, ModelInstanceListNodeBase._Node* _Ptr)
    {
    }

    /// <summary>
    /// Writes the node pointer only to a non-null slot.
    /// </summary>
    internal static unsafe void ConstructModelInstanceNodePointer(ModelInstanceNodePointerAllocator* allocator, ModelInstanceListNodeBase._Node** _Ptr, ModelInstanceListNodeBase._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal static unsafe void DestroyModelInstanceNodePointer(ModelInstanceNodePointerAllocator* allocator, ModelInstanceListNodeBase._Node** _Ptr)
    {
    }

    /// <summary>
    /// The const iterator uses the same layout and the same construction order as the mutable one.
    /// </summary>
    internal static unsafe ModelInstanceList.ConstIterator* ConstructModelInstanceConstIterator(ModelInstanceList.ConstIterator* iterator, ModelInstanceListNodeBase._Node* _Pnode, ModelInstanceList* _Plist)
    {
        *(int*)iterator = 0;
        *(int*)((nint)iterator + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            Module1._invalid_parameter_noinfo();
        }
        *(int*)iterator = (int)_Plist;
        return iterator;
    }

    /// <summary>
    /// Returns the node word held in the second slot of the iterator.
    /// </summary>
    internal static unsafe ModelInstanceListNodeBase._Node* GetModelInstanceIteratorNode(ModelInstanceList.ConstIterator* iterator)
    {
        return *(ModelInstanceListNodeBase._Node**)((nint)iterator + 4);
    }

    internal static unsafe ModelInstanceIteratorBase* InitializeModelInstanceIteratorBase(ModelInstanceIteratorBase* iteratorBase)
    {
        *(int*)iteratorBase = 0;
        return iteratorBase;
    }

    /// <summary>
    /// Like the face list, it reports 1073741823, the largest count of 4-byte slots whose byte size
    /// fits in 32 bits.
    /// </summary>
    internal static unsafe uint GetModelInstanceListMaxSize(ModelInstanceList* list)
    {
        return 1073741823u;
    }

    internal static unsafe ModelInstanceListNodeBase* ConstructModelInstanceListNodeBase(ModelInstanceListNodeBase* nodeBase, ModelInstanceAllocator* _Al)
    {
        return nodeBase;
    }

    /// <summary>
    /// Stores an instance pointer into the slot only when the slot pointer is non-null.
    /// </summary>
    internal static unsafe void ConstructModelInstancePointer(ModelInstanceAllocator* allocator, CModelInstance** _Ptr, CModelInstance** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal static unsafe uint GetModelInstanceAllocatorMaxSize(ModelInstanceAllocator* allocator)
    {
        return 1073741823u;
    }

    internal static unsafe ModelInstanceNodePointerAllocator* ConstructModelInstanceNodePointerAllocator(ModelInstanceNodePointerAllocator* allocator, ModelInstanceAllocator* other)
    {
        return allocator;
    }

    /// <summary>
    /// Releasing a node does nothing here. Memory is freed only through
    /// DeallocateModelInstanceNode.
    /// </summary>
    internal static unsafe void ReleaseModelInstanceNode(ModelInstanceListNodeBase._Node* _Ptr)
    {
    }
}

/*
 * Static helpers work on raw 32-bit memory for a growable array of 12-byte CString records and for
 * three doubly linked list types whose nodes hold pointers to Crafty.Events values, along with
 * their iterators and allocator stubs. The array header keeps first, last and end-of-storage at
 * offsets 4, 8 and 12. VectorAllocate fills that header, and the size, access and iterator helpers
 * read it. VectorTidy hands each record's buffer to qel and the block to delete, then zeroes the
 * header again. Each list header keeps a head node at offset 4 and a count at offset 8, and each
 * node keeps next, prev and value at offsets 0, 4 and 8. Iterators are two words, the owning
 * container and then the position; comparing or subtracting two of them first checks that they
 * share a non-null owner, and failed checks go to _invalid_parameter_noinfo.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.Versioning;
using System.Security;
using Crafty.Types;
using Microsoft.VisualC;
using Microsoft.Win32;

internal partial class Module1
{
    /// <summary>
    /// Builds the end iterator in the caller's buffer. Word 0 gets the owning array and word 4 gets
    /// the address read from offset 8. The check rejects a header whose first pointer (offset 4)
    /// lies above that end. Word 0 is cleared before the check and set only after it. The std.ys
    /// overload further down writes the same bytes; only the result type differs.
    /// </summary>
    internal unsafe static std.ur* VectorEnd(std.yi* self, std.ur* result)
    {
        CString* ptr;
        ptr = (CString*)*(int*)((byte*)self + 8);
        *(int*)result = 0;
        if ((uint)*(int*)((byte*)self + 4) > (uint)ptr)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)result = (int)self;
        *(int*)((byte*)result + 4) = (int)ptr;
        return result;
    }

    /// <summary>
    /// True when there is no storage (offset 4 null) or when the span from offset 4 to offset 8
    /// holds no whole 12-byte record. For example, first 1000 and last 1036 give 36/12 = 3, so the
    /// result is false.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool VectorEmpty(std.yi* self)
    {
        bool result;
        uint first = (uint)*(int*)((byte*)self + 4);
        if (first != 0 && (*(int*)((byte*)self + 8) - (int)first) / 12 != 0)
        {
            result = false;
        }
        else
        {
            result = true;
        }

        return result;
    }

    /// <summary>
    /// Returns first + _Pos*12, so _Pos 2 on storage at 1000 yields 1024. The guard sends an
    /// unallocated array, or a _Pos at or beyond the element count, to _invalid_parameter_noinfo.
    /// The count comes from signed division of the byte span and is then compared unsigned with
    /// _Pos.
    /// </summary>
    internal unsafe static CString* VectorAt(std.yi* self, uint _Pos)
    {
        uint first = (uint)*(int*)((byte*)self + 4);
        int count = (*(int*)((byte*)self + 8) - (int)first) / 12;
        if (first == 0 || (uint)count <= _Pos)
        {
            _invalid_parameter_noinfo();
        }
        return (CString*)((int)(_Pos * 12u) + *(int*)((byte*)self + 4));
    }

    /// <summary>
    /// Returns the first record's address. The two checks reject first above last and first equal
    /// to last, so an empty array, including one whose pointers are both null, reaches
    /// _invalid_parameter_noinfo.
    /// </summary>
    internal unsafe static CString* VectorFront(std.yi* self)
    {
        CString* ptr;
        ptr = (CString*)*(int*)((byte*)self + 4);
        if ((uint)ptr > (uint)*(int*)((byte*)self + 8))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)ptr >= (uint)*(int*)((byte*)self + 8))
        {
            _invalid_parameter_noinfo();
        }
        return ptr;
    }

    /// <summary>
    /// Same checks and result as VectorFront: the address at offset 4, accepted only when at least
    /// one record lies before the address at offset 8.
    /// </summary>
    internal unsafe static CString* VectorFirstElement(std.yi* self)
    {
        CString* ptr;
        ptr = (CString*)*(int*)((byte*)self + 4);
        if ((uint)ptr > (uint)*(int*)((byte*)self + 8))
        {
            _invalid_parameter_noinfo();
        }
        if ((uint)ptr >= (uint)*(int*)((byte*)self + 8))
        {
            _invalid_parameter_noinfo();
        }
        return ptr;
    }

    /// <summary>
    /// Reserves room for _Capacity records. The three header words are zeroed first, so a zero
    /// capacity returns false with an empty header and no call to jyf. Counts above 357913941 go to
    /// jyd: 357913941 * 12 is 4294967292, the largest multiple of 12 below 2^32, so any larger
    /// count would overflow the byte size. On success, first and last both point at the new block
    /// (size 0) and end-of-storage is first + _Capacity*12; capacity 3 at 1000 gives 1036.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool VectorAllocate(std.yi* self, uint _Capacity)
    {
        *(int*)((byte*)self + 4) = 0;
        *(int*)((byte*)self + 8) = 0;
        *(int*)((byte*)self + 12) = 0;
        if (_Capacity == 0)
        {
            return false;
        }
        if (_Capacity > 357913941)
        {
            jyd();
        }
        CString* ptr2;
        ptr2 = jyf((std.zt*)self, _Capacity);
        *(int*)((byte*)self + 4) = (int)ptr2;
        *(int*)((byte*)self + 8) = (int)ptr2;
        *(int*)((byte*)self + 12) = (int)_Capacity * 12 + (int)ptr2;
        return true;
    }

    /// <summary>
    /// Walks only the range first..last, then releases the block and leaves offsets 4, 8 and 12 at
    /// zero. VectorEmpty and VectorCapacity read that zeroed state as no storage. Slots between
    /// last and end-of-storage are not visited.
    /// </summary>
    internal unsafe static void VectorTidy(std.yi* self)
    {
        CString* ptr;
        ptr = (CString*)*(int*)((byte*)self + 4);
        // A null first skips the walk and the delete, so only the header reset runs.
        if (ptr != null)
        {
            CString* ptr2;
            ptr2 = (CString*)*(int*)((byte*)self + 8);
            for (; ptr != ptr2; ptr = (CString*)((byte*)ptr + 12))
            {
                // Each 12-byte record keeps an int at +4 and a pointer at +8. The pointer goes to
                // qel only when that int is non-negative, the same test VectorDestroyRange,
                // DestroyRange and DestroyString use.
                if (*(int*)((byte*)ptr + 4) >= 0)
                {
                    qel((void*)*(int*)((byte*)ptr + 8));
                }
            }

            // The block goes to delete only after the loop, because the loop reads every record
            // out of it.
            delete((void*)*(int*)((byte*)self + 4));
        }

        *(int*)((byte*)self + 4) = 0;
        *(int*)((byte*)self + 8) = 0;
        *(int*)((byte*)self + 12) = 0;
    }

    /// <summary>
    /// Returns self unchanged; nothing in the object is written.
    /// </summary>
    internal unsafe static std.bbr* InitVectorValue(std.bbr* self, std.zt* _Al)
    {
        return self;
    }

    /// <summary>
    /// The allocator keeps no state, so this and the copy form return self, and the copy form
    /// ignores source.
    /// </summary>
    internal unsafe static std.zt* InitStringAllocator(std.zt* self)
    {
        return self;
    }

    [SpecialName]
    internal unsafe static std.zt* InitStringAllocator(std.zt* self, std.zt* source)
    {
        return self;
    }

    /// <summary>
    /// Stores the head node returned by jyk at offset 4 and a count of zero at offset 8. ListEnd,
    /// ListSize and ListEmpty read only these two words.
    /// </summary>
    internal unsafe static std.us* ListInit(std.us* self)
    {
        *(int*)((byte*)self + 4) = (int)jyk(self);
        *(int*)((byte*)self + 8) = 0;
        return self;
    }

    /// <summary>
    /// Teardown is entirely delegated to jyl.
    /// </summary>
    internal unsafe static void ListDestroy(std.us* self)
    {
        jyl(self);
    }

    /// <summary>
    /// Fills an iterator with the list in word 0 and the head node from offset 4 in word 4, so the
    /// end position is that head node. The std.us.ut overload below writes the same two words.
    /// </summary>
    internal unsafe static std.us.uu* ListEnd(std.us* self, std.us.uu* result)
    {
        *(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
        *(int*)result = (int)self;
        return result;
    }

    internal unsafe static std.us.ut* ListEnd(std.us* self, std.us.ut* result)
    {
        *(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
        *(int*)result = (int)self;
        return result;
    }

    /// <summary>
    /// The count is kept at offset 8, so it is read directly without walking nodes. ListEmpty tests
    /// the same word.
    /// </summary>
    internal unsafe static uint ListSize(std.us* self)
    {
        return (uint)*(int*)((byte*)self + 8);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool ListEmpty(std.us* self)
    {
        bool result;
        if (*(int*)((byte*)self + 8) == 0)
        {
            result = true;
        }
        else
        {
            result = false;
        }

        return result;
    }

    /// <summary>
    /// Same header layout as the std.us list, with jyu creating the head node and jyv doing the
    /// teardown.
    /// </summary>
    internal unsafe static std.uv* ListInit(std.uv* self)
    {
        *(int*)((byte*)self + 4) = (int)jyu(self);
        *(int*)((byte*)self + 8) = 0;
        return self;
    }

    internal unsafe static void ListDestroy(std.uv* self)
    {
        jyv(self);
    }

    /// <summary>
    /// Same two-word end iterator as the std.us overloads, taken from this list's offset 4.
    /// </summary>
    internal unsafe static std.uv.ux* ListEnd(std.uv* self, std.uv.ux* result)
    {
        *(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
        *(int*)result = (int)self;
        return result;
    }

    internal unsafe static std.uv.uw* ListEnd(std.uv* self, std.uv.uw* result)
    {
        *(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
        *(int*)result = (int)self;
        return result;
    }

    internal unsafe static uint ListSize(std.uv* self)
    {
        return (uint)*(int*)((byte*)self + 8);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool ListEmpty(std.uv* self)
    {
        bool result;
        if (*(int*)((byte*)self + 8) == 0)
        {
            result = true;
        }
        else
        {
            result = false;
        }

        return result;
    }

    /// <summary>
    /// Third list variant: jze supplies the head node and jzf the teardown, with offsets 4 and 8
    /// meaning the same as above.
    /// </summary>
    internal unsafe static std.uy* ListInit(std.uy* self)
    {
        *(int*)((byte*)self + 4) = (int)jze(self);
        *(int*)((byte*)self + 8) = 0;
        return self;
    }

    internal unsafe static void ListDestroy(std.uy* self)
    {
        jzf(self);
    }

    internal unsafe static std.uy.va* ListEnd(std.uy* self, std.uy.va* result)
    {
        *(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
        *(int*)result = (int)self;
        return result;
    }

    internal unsafe static std.uy.uz* ListEnd(std.uy* self, std.uy.uz* result)
    {
        *(int*)((byte*)result + 4) = *(int*)((byte*)self + 4);
        *(int*)result = (int)self;
        return result;
    }

    internal unsafe static uint ListSize(std.uy* self)
    {
        return (uint)*(int*)((byte*)self + 8);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool ListEmpty(std.uy* self)
    {
        bool result;
        if (*(int*)((byte*)self + 8) == 0)
        {
            result = true;
        }
        else
        {
            result = false;
        }

        return result;
    }

    /// <summary>
    /// Both iterators must name the same non-null owner in word 0, otherwise
    /// _invalid_parameter_noinfo is called. The result then compares only the positions in word 4.
    /// The three list-iterator overloads below apply the identical test.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool IteratorNotEqual(std.ys* self, std.ys* _Right)
    {
        uint num;
        num = (uint)*(int*)self;
        if (num == 0 || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)self + 4) != *(int*)((byte*)_Right + 4);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool IteratorNotEqual(std.us.ut* self, std.us.ut* _Right)
    {
        uint num;
        num = (uint)*(int*)self;
        if (num == 0 || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)self + 4) != *(int*)((byte*)_Right + 4);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool IteratorNotEqual(std.uv.uw* self, std.uv.uw* _Right)
    {
        uint num;
        num = (uint)*(int*)self;
        if (num == 0 || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)self + 4) != *(int*)((byte*)_Right + 4);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool IteratorNotEqual(std.uy.uz* self, std.uy.uz* _Right)
    {
        uint num;
        num = (uint)*(int*)self;
        if (num == 0 || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)self + 4) != *(int*)((byte*)_Right + 4);
    }

    /// <summary>
    /// Reserved slots, computed as the span from first (offset 4) to end-of-storage (offset 12)
    /// divided by 12; first 1000 and end 1060 give 5. Null storage returns 0 without reading offset
    /// 12.
    /// </summary>
    internal unsafe static uint VectorCapacity(std.yi* self)
    {
        uint result;
        uint num;
        num = (uint)*(int*)((byte*)self + 4);
        if (num == 0)
        {
            result = 0u;
        }
        else
        {
            result = (uint)((*(int*)((byte*)self + 12) - (int)num) / 12);
        }

        return result;
    }

    /// <summary>
    /// Begin iterator with the owner in word 0 and first in word 4. Only first above last is
    /// rejected, so an empty array yields an iterator equal to VectorEnd's.
    /// </summary>
    internal unsafe static std.ys* VectorBegin(std.yi* self, std.ys* result)
    {
        CString* ptr;
        ptr = (CString*)*(int*)((byte*)self + 4);
        *(int*)result = 0;
        if ((uint)ptr > (uint)*(int*)((byte*)self + 8))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)result = (int)self;
        *(int*)((byte*)result + 4) = (int)ptr;
        return result;
    }

    internal unsafe static std.ys* VectorEnd(std.yi* self, std.ys* result)
    {
        CString* ptr;
        ptr = (CString*)*(int*)((byte*)self + 8);
        *(int*)result = 0;
        if ((uint)*(int*)((byte*)self + 4) > (uint)ptr)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)result = (int)self;
        *(int*)((byte*)result + 4) = (int)ptr;
        return result;
    }

    /// <summary>
    /// The same bound VectorAllocate enforces before calling jyd.
    /// </summary>
    internal unsafe static uint VectorMaxSize(std.yi* self)
    {
        return 357913941u;
    }

    /// <summary>
    /// Keeps ptr 8 bytes into the current record, so ptr - 4 is its +4 int and *ptr is its +8
    /// pointer. The loop stops once ptr - 8 equals _Last. For _First 1000 and _Last 1024, records
    /// 1000 and 1012 are handled and ptr stops at 1032. _Last must be reachable from _First in
    /// 12-byte steps for the loop to stop there.
    /// </summary>
    internal unsafe static void VectorDestroyRange(std.yi* self, CString* _First, CString* _Last)
    {
        if (_First != _Last)
        {
            CString* ptr;
            ptr = (CString*)((byte*)_First + 8);
            do
            {
                if (*(int*)((byte*)ptr - 4) >= 0)
                {
                    qel((void*)*(int*)ptr);
                }

                ptr = (CString*)((byte*)ptr + 12);
            }
            while ((CString*)((byte*)ptr - 8) != _Last);
        }
    }

    /// <summary>
    /// count is unused; the whole block goes to delete.
    /// </summary>
    internal unsafe static void DeallocateStrings(std.zt* self, CString* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    /// <summary>
    /// Returns the address of the next slot at byte 0; NodePrev returns byte 4 and NodeValue byte
    /// 8. Callers can read or relink through these addresses. The std.zc and std.ze node helpers
    /// below use the same offsets.
    /// </summary>
    internal unsafe static std.za._Node** NodeNext(std.za._Node* _Pnode)
    {
        return (std.za._Node**)_Pnode;
    }

    internal unsafe static std.za._Node** NodePrev(std.za._Node* _Pnode)
    {
        return (std.za._Node**)((byte*)_Pnode + 4);
    }

    internal unsafe static Crafty.Events.ws** NodeValue(std.za._Node* _Pnode)
    {
        return (Crafty.Events.ws**)((byte*)_Pnode + 8);
    }

    internal unsafe static std.bbs* InitListBase(std.bbs* self, std.aai* _Al)
    {
        return self;
    }

    internal unsafe static std.aai* InitNodeAllocator(std.aai* self)
    {
        return self;
    }

    [SpecialName]
    internal unsafe static std.aai* InitNodeAllocator(std.aai* self, std.aai* source)
    {
        return self;
    }

    /// <summary>
    /// count is ignored and the node goes to delete. DestroyNode beside it is empty, so nothing the
    /// value slot points to is passed on.
    /// </summary>
    internal unsafe static void DeallocateNode(std.zb* self, std.za._Node* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    internal unsafe static void DestroyNode(std.zb* self, std.za._Node* _Ptr)
    {
    }

    internal unsafe static std.zc._Node** NodeNext(std.zc._Node* _Pnode)
    {
        return (std.zc._Node**)_Pnode;
    }

    internal unsafe static std.zc._Node** NodePrev(std.zc._Node* _Pnode)
    {
        return (std.zc._Node**)((byte*)_Pnode + 4);
    }

    internal unsafe static Crafty.Events.ww** NodeValue(std.zc._Node* _Pnode)
    {
        return (Crafty.Events.ww**)((byte*)_Pnode + 8);
    }

    internal unsafe static std.bbt* InitListBase(std.bbt* self, std.aam* _Al)
    {
        return self;
    }

    internal unsafe static std.aam* InitNodeAllocator(std.aam* self)
    {
        return self;
    }

    [SpecialName]
    internal unsafe static std.aam* InitNodeAllocator(std.aam* self, std.aam* source)
    {
        return self;
    }

    internal unsafe static void DeallocateNode(std.zd* self, std.zc._Node* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    internal unsafe static void DestroyNode(std.zd* self, std.zc._Node* _Ptr)
    {
    }

    internal unsafe static std.ze._Node** NodeNext(std.ze._Node* _Pnode)
    {
        return (std.ze._Node**)_Pnode;
    }

    internal unsafe static std.ze._Node** NodePrev(std.ze._Node* _Pnode)
    {
        return (std.ze._Node**)((byte*)_Pnode + 4);
    }

    internal unsafe static Crafty.Events.xa** NodeValue(std.ze._Node* _Pnode)
    {
        return (Crafty.Events.xa**)((byte*)_Pnode + 8);
    }

    internal unsafe static std.bbu* InitListBase(std.bbu* self, std.aaq* _Al)
    {
        return self;
    }

    internal unsafe static std.aaq* InitNodeAllocator(std.aaq* self)
    {
        return self;
    }

    [SpecialName]
    internal unsafe static std.aaq* InitNodeAllocator(std.aaq* self, std.aaq* source)
    {
        return self;
    }

    internal unsafe static void DeallocateNode(std.zf* self, std.ze._Node* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    internal unsafe static void DestroyNode(std.zf* self, std.ze._Node* _Ptr)
    {
    }


    /// <summary>
    /// Builds an iterator at _Ptr inside _Pvector, whose first and last sit at offsets 4 and 8 as
    /// in the array header. _Ptr may equal last (an end position) but may not lie outside [first,
    /// last], and a null container fails the check too. Word 0 stays zero until the check is done.
    /// </summary>
    internal unsafe static std.ur* InitVectorIterator(std.ur* self, CString* _Ptr, std._Container_base* _Pvector)
    {
        *(int*)self = 0;
        if (_Pvector == null || (uint)*(int*)((byte*)_Pvector + 4) > (uint)_Ptr || (uint)_Ptr > (uint)*(int*)((byte*)_Pvector + 8))
        {
            _invalid_parameter_noinfo();
        }
        *(int*)self = (int)_Pvector;
        *(int*)((byte*)self + 4) = (int)_Ptr;
        return self;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool IteratorEqual(std.ys* self, std.ys* _Right)
    {
        uint num;
        num = (uint)*(int*)self;
        if (num == 0 || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)self + 4) == *(int*)((byte*)_Right + 4);
    }

    /// <summary>
    /// The node goes into word 4 before the null check and the owner into word 0 after it. No check
    /// ties _Pnode to _Plist.
    /// </summary>
    internal unsafe static std.us.ut* InitListIterator(std.us.ut* self, std.za._Node* _Pnode, std.us* _Plist)
    {
        *(int*)self = 0;
        *(int*)((byte*)self + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)self = (int)_Plist;
        return self;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool IteratorEqual(std.us.ut* self, std.us.ut* _Right)
    {
        uint num;
        num = (uint)*(int*)self;
        if (num == 0 || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)self + 4) == *(int*)((byte*)_Right + 4);
    }

    /// <summary>
    /// Returns the raw node from word 4 with no owner check, unlike IteratorEqual.
    /// </summary>
    internal unsafe static std.za._Node* IteratorNode(std.us.ut* self)
    {
        return (std.za._Node*)*(int*)((byte*)self + 4);
    }

    internal unsafe static std.us.uu* InitListIterator(std.us.uu* self, std.za._Node* _Pnode, std.us* _Plist)
    {
        *(int*)self = 0;
        *(int*)((byte*)self + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)self = (int)_Plist;
        return self;
    }

    internal unsafe static std.uv.uw* InitListIterator(std.uv.uw* self, std.zc._Node* _Pnode, std.uv* _Plist)
    {
        *(int*)self = 0;
        *(int*)((byte*)self + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)self = (int)_Plist;
        return self;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool IteratorEqual(std.uv.uw* self, std.uv.uw* _Right)
    {
        uint num;
        num = (uint)*(int*)self;
        if (num == 0 || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)self + 4) == *(int*)((byte*)_Right + 4);
    }

    internal unsafe static std.zc._Node* IteratorNode(std.uv.uw* self)
    {
        return (std.zc._Node*)*(int*)((byte*)self + 4);
    }

    internal unsafe static std.uv.ux* InitListIterator(std.uv.ux* self, std.zc._Node* _Pnode, std.uv* _Plist)
    {
        *(int*)self = 0;
        *(int*)((byte*)self + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)self = (int)_Plist;
        return self;
    }

    internal unsafe static std.uy.uz* InitListIterator(std.uy.uz* self, std.ze._Node* _Pnode, std.uy* _Plist)
    {
        *(int*)self = 0;
        *(int*)((byte*)self + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)self = (int)_Plist;
        return self;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool IteratorEqual(std.uy.uz* self, std.uy.uz* _Right)
    {
        uint num;
        num = (uint)*(int*)self;
        if (num == 0 || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return *(int*)((byte*)self + 4) == *(int*)((byte*)_Right + 4);
    }

    internal unsafe static std.ze._Node* IteratorNode(std.uy.uz* self)
    {
        return (std.ze._Node*)*(int*)((byte*)self + 4);
    }

    internal unsafe static std.uy.va* InitListIterator(std.uy.va* self, std.ze._Node* _Pnode, std.uy* _Plist)
    {
        *(int*)self = 0;
        *(int*)((byte*)self + 4) = (int)_Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        *(int*)self = (int)_Plist;
        return self;
    }

    /// <summary>
    /// Clears the first word of the container base; the other InitContainerBase overloads do the
    /// same.
    /// </summary>
    internal unsafe static std.zi* InitContainerBase(std.zi* self)
    {
        *(int*)self = 0;
        return self;
    }

    internal unsafe static std.zj* InitContainerBase(std.zj* self)
    {
        *(int*)self = 0;
        return self;
    }

    internal unsafe static std.zk* InitContainerBase(std.zk* self)
    {
        *(int*)self = 0;
        return self;
    }

    /// <summary>
    /// The string allocator shares the array's bound of 357913941 records.
    /// </summary>
    internal unsafe static uint AllocatorMaxSize(std.zt* self)
    {
        return 357913941u;
    }

    internal unsafe static std.bbv* InitListValue(std.bbv* self, std.aai* _Al)
    {
        return self;
    }

    /// <summary>
    /// Copies one 4-byte node pointer from *_Val into *_Ptr; a null _Ptr skips the write. The
    /// matching DestroyNodePointer is empty.
    /// </summary>
    internal unsafe static void ConstructNodePointer(std.zv* self, std.za._Node** _Ptr, std.za._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal unsafe static void DestroyNodePointer(std.zv* self, std.za._Node** _Ptr)
    {
    }

    internal unsafe static std.bbw* InitListValue(std.bbw* self, std.aam* _Al)
    {
        return self;
    }

    internal unsafe static void ConstructNodePointer(std.zw* self, std.zc._Node** _Ptr, std.zc._Node** _Val)
    {
        if(_Ptr != null){
            *(int*)_Ptr = *(int*)_Val;
        }
        return;
    }

    internal unsafe static void DestroyNodePointer(std.zw* self, std.zc._Node** _Ptr)
    {
    }

    internal unsafe static std.bbx* InitListValue(std.bbx* self, std.aaq* _Al)
    {
        return self;
    }

    internal unsafe static void ConstructNodePointer(std.zx* self, std.ze._Node** _Ptr, std.ze._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal unsafe static void DestroyNodePointer(std.zx* self, std.ze._Node** _Ptr)
    {
    }

    /// <summary>
    /// Signed record count from _Right to self: positions 1036 and 1000 give (1036-1000)/12 = 3,
    /// and swapping them gives -3. Both iterators must share a non-null owner.
    /// </summary>
    internal unsafe static int IteratorDistance(std.ur* self, std.ys* _Right)
    {        
        int result;
        uint num;
        num = (uint)*(int*)self;
        if (num == 0 || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
       
        result = (*(int*)((byte*)self + 4) - *(int*)((byte*)_Right + 4)) / 12;
        return result;
    }

    internal unsafe static std.ys* InitVectorIterator(std.ys* self, CString* _Ptr, std._Container_base* _Pvector)
    {
        *(int*)self = 0;
        if (_Pvector == null || (uint)*(int*)((byte*)_Pvector + 4) > (uint)_Ptr || (uint)_Ptr > (uint)*(int*)((byte*)_Pvector + 8))
        {            
            _invalid_parameter_noinfo();
        }
        *(int*)self = (int)_Pvector;
        *(int*)((byte*)self + 4) = (int)_Ptr;
        return self;
    }

    internal unsafe static std.aah* InitContainerBase(std.aah* self)
    {
        *(int*)self = 0;
        return self;
    }

    /// <summary>
    /// 1073741823 is 2^30 - 1, the same value the node allocators return from AllocatorMaxSize.
    /// </summary>
    internal unsafe static uint ListMaxSize(std.us* self)
    {
        return 1073741823u;
    }

    internal unsafe static std.za* InitListNodes(std.za* self, std.aai* _Al)
    {
        return self;
    }

    /// <summary>
    /// Stores one value pointer through _Ptr unless _Ptr is null; the std.aam and std.aaq overloads
    /// match.
    /// </summary>
    internal unsafe static void ConstructValue(std.aai* self, Crafty.Events.ws** _Ptr, Crafty.Events.ws** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal unsafe static uint ListMaxSize(std.uv* self)
    {
        return 1073741823u;
    }

    internal unsafe static std.zc* InitListNodes(std.zc* self, std.aam* _Al)
    {
        return self;
    }

    internal unsafe static void ConstructValue(std.aam* self, Crafty.Events.ww** _Ptr, Crafty.Events.ww** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal unsafe static uint ListMaxSize(std.uy* self)
    {
        return 1073741823u;
    }

    internal unsafe static std.ze* InitListNodes(std.ze* self, std.aaq* _Al)
    {
        return self;
    }

    internal unsafe static void ConstructValue(std.aaq* self, Crafty.Events.xa** _Ptr, Crafty.Events.xa** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal unsafe static int IteratorDistance(std.ys* self, std.ys* _Right)
    {
        uint num;
        num = (uint)*(int*)self;
        if (num == 0 || (int)num != *(int*)_Right)
        {
            _invalid_parameter_noinfo();
        }
        return (*(int*)((byte*)self + 4) - *(int*)((byte*)_Right + 4)) / 12;
    }

    internal unsafe static uint AllocatorMaxSize(std.aai* self)
    {
        return 1073741823u;
    }

    internal unsafe static uint AllocatorMaxSize(std.aam* self)
    {
        return 1073741823u;
    }

    internal unsafe static uint AllocatorMaxSize(std.aaq* self)
    {
        return 1073741823u;
    }

    /// <summary>
    /// Copy-constructs each record of [_First, _Last) into the matching slot at _Dest through
    /// hhz(destination, source). The return value is _Dest plus the source span in whole records.
    /// For example, _First 1000, _Last 1036 and _Dest 2000 call hhz(2000,1000), hhz(2012,1012) and
    /// hhz(2024,1024), then return 2036. An empty range makes no calls and returns _Dest.
    /// </summary>
    internal unsafe static CString* UninitializedCopy(CString* _First, CString* _Last, CString* _Dest)
    {
        CString* ptr;
        CString* ptr2;
        int num;
        ptr = (CString*)(((int)_Last - (int)_First) / 12 * 12 + (int)_Dest);
        ptr2 = _First;
        if (_First != _Last)
        {
            // num is the byte distance from source to destination, added to each source address to
            // reach its target slot.
            num = (int)_Dest - (int)_First;
            while(true){
            
                hhz((CString*)(num + (int)ptr2), ptr2);
                ptr2 = (CString*)((byte*)ptr2 + 12);
                if(ptr2 != _Last){
                    continue;
                }
                break;
            }
        }
        return ptr;
    }

    /// <summary>
    /// Same walk as VectorDestroyRange; _Al is unused.
    /// </summary>
    internal unsafe static void DestroyRange(CString* _First, CString* _Last, std.zt* _Al)
    {
        if (_First != _Last)
        {
            CString* ptr;
            ptr = (CString*)((byte*)_First + 8);
            do
            {
                if (*(int*)((byte*)ptr - 4) >= 0)
                {
                    qel((void*)*(int*)ptr);
                }

                ptr = (CString*)((byte*)ptr + 12);
            }
            while ((CString*)((byte*)ptr - 8) != _Last);
        }

    }

    /// <summary>
    /// The node-only DestroyNode overloads are empty.
    /// </summary>
    internal unsafe static void DestroyNode(std.za._Node* _Ptr)
    {
    }

    internal unsafe static void DestroyNode(std.zc._Node* _Ptr)
    {
    }

    internal unsafe static void DestroyNode(std.ze._Node* _Ptr)
    {
    }

    /// <summary>
    /// Calls hhz(slot, _Val) for each 12-byte slot in [_First, _Last), so every slot receives a
    /// copy of the one value. An empty range makes no calls.
    /// </summary>
    internal unsafe static void UninitializedFill(CString* _First, CString* _Last, CString* _Val)
    {
        CString* ptr;
        ptr = _First;
        if (_First != _Last)
        {
            do
            {
                hhz(ptr, _Val);
                ptr = (CString*)((byte*)ptr + 12);
            }
            while (ptr != _Last);
        }
    }

    /// <summary>
    /// Copies [_First, _Last) so that it ends at _Dest, working from the last record down. Going
    /// backward lets a destination that overlaps the source from above be filled without
    /// overwriting records not yet read. For example, _First 1000, _Last 1036 and _Dest 2036 call
    /// hhz(2024,1024), hhz(2012,1012) and hhz(2000,1000), then return 2000, the start of the copied
    /// block.
    /// </summary>
    internal unsafe static CString* CopyBackward(CString* _First, CString* _Last, CString* _Dest)
    {
        CString* ptr;
        CString* ptr2;
        int num;
        ptr = (CString*)((int)_Dest - ((int)_Last - (int)_First) / 12 * 12);
        ptr2 = _Last;
        if (_First != _Last)
        {
            // Here num is measured from _Last to _Dest, and adding it to each source record gives
            // that record's target.
            num = (int)_Dest - (int)_Last;
            do
            {
                ptr2 = (CString*)((byte*)ptr2 - 12);
                hhz((CString*)(num + (int)ptr2), ptr2);
            }
            while (ptr2 != _First);
        }

        return ptr;
    }

    /// <summary>
    /// The rebind and list allocator initialisers hold no state and return self.
    /// </summary>
    internal unsafe static std.zv* InitRebindAllocator(std.zv* self, std.aai* allocator)
    {
        return self;
    }

    /// <summary>
    /// Each ConstructPointer overload copies one pointer when _Ptr is non-null; DestroyPointer does
    /// nothing.
    /// </summary>
    internal unsafe static void ConstructPointer(std.za._Node** _Ptr, std.za._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal unsafe static void DestroyPointer(std.za._Node** _Ptr)
    {
    }

    internal unsafe static std.zw* InitRebindAllocator(std.zw* self, std.aam* allocator)
    {
        return self;
    }

    internal unsafe static void ConstructPointer(std.zc._Node** _Ptr, std.zc._Node** _Val)
    {
        if(_Ptr != null){
            *(int*)_Ptr = *(int*)_Val;
        }
        return;
    }

    internal unsafe static void DestroyPointer(std.zc._Node** _Ptr)
    {
    }

    internal unsafe static std.zx* InitRebindAllocator(std.zx* self, std.aaq* allocator)
    {
        return self;
    }

    internal unsafe static void ConstructPointer(std.ze._Node** _Ptr, std.ze._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal unsafe static void DestroyPointer(std.ze._Node** _Ptr)
    {
    }

    internal unsafe static std.zb* InitListAllocator(std.zb* self, std.aai* allocator)
    {
        return self;
    }

    internal unsafe static void ConstructPointer(Crafty.Events.ws** _Ptr, Crafty.Events.ws** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal unsafe static std.zd* InitListAllocator(std.zd* self, std.aam* allocator)
    {
        return self;
    }

    internal unsafe static void ConstructPointer(Crafty.Events.ww** _Ptr, Crafty.Events.ww** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    internal unsafe static std.zf* InitListAllocator(std.zf* self, std.aaq* allocator)
    {
        return self;
    }

    internal unsafe static void ConstructPointer(Crafty.Events.xa** _Ptr, Crafty.Events.xa** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    /// <summary>
    /// Reads the plain pointer stored at _It.
    /// </summary>
    internal unsafe static CString* Unchecked(CString** _It)
    {
        return (CString*)*(int*)_It;
    }

    internal unsafe static std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* self, CString** first, CString** last)
    {
        return self;
    }

    /// <summary>
    /// Returns a default tag; only its type matters, matching the pointerTag parameter of the
    /// tagged UninitializedCopy and DestroyRange.
    /// </summary>
    internal unsafe static std._Nonscalar_ptr_iterator_tag PointerCategory(CString** _First, CString** _Last)
    {
        std._Nonscalar_ptr_iterator_tag result = default(std._Nonscalar_ptr_iterator_tag);
        return result;
    }

    /// <summary>
    /// The tag parameters only select this overload; the copy and return value match the untagged
    /// UninitializedCopy.
    /// </summary>
    internal unsafe static CString* UninitializedCopy(CString* _First, CString* _Last, CString* _Dest, std.random_access_iterator_tag iteratorTag, std._Nonscalar_ptr_iterator_tag pointerTag, std._Range_checked_iterator_tag checkedTag)
    {
        CString* ptr;
        CString* ptr2;
        int num;
        ptr = (CString*)(((int)_Last - (int)_First) / 12 * 12 + (int)_Dest);
        ptr2 = _First;
        if (_First != _Last)
        {
            num = (int)_Dest - (int)_First;
            while(true){
            
                hhz((CString*)(num + (int)ptr2), ptr2);
                ptr2 = (CString*)((byte*)ptr2 + 12);
                if(ptr2 != _Last){
                    continue;
                }
                break;
            }
            
        }
        return ptr;
    }

    /// <summary>
    /// Steps record pointers directly, testing +4 and passing +8 to qel, the same per-record step
    /// as DestroyString; the tag and _Al are unused.
    /// </summary>
    internal unsafe static void DestroyRange(CString* _First, CString* _Last, std.zt* _Al, std._Nonscalar_ptr_iterator_tag pointerTag)
    {
        if(_First != _Last){
            do{
                
                if(*(int*)((byte*)_First + 4) >= 0) {                        
                    qel((void*)*(int*)((byte*)_First + 8));
                }
                _First = (CString*)((byte*)_First + 12);
            }while(_First != _Last);
        }
    }

    /// <summary>
    /// Same per-slot hhz(slot, _Val) as UninitializedFill.
    /// </summary>
    internal unsafe static void FillRange(CString* _First, CString* _Last, CString* _Val)
    {
        CString* ptr;
        ptr = _First;
        if (_First != _Last)
        {
            do
            {
                hhz(ptr, _Val);
                ptr = (CString*)((byte*)ptr + 12);
            }
            while (ptr != _Last);
        }
    }

    /// <summary>
    /// Returns a default tag whose type matches the moveTag parameter of the tagged CopyBackward.
    /// </summary>
    internal unsafe static std._Undefined_move_tag MoveCategory(CString** _First)
    {
        std._Undefined_move_tag result = default(std._Undefined_move_tag);
        return result;
    }

    /// <summary>
    /// Same backward copy and return value as the untagged CopyBackward; the tags only pick the
    /// overload.
    /// </summary>
    internal unsafe static CString* CopyBackward(CString* _First, CString* _Last, CString* _Dest, std.random_access_iterator_tag _First_dest_cat, std._Undefined_move_tag moveTag, std._Range_checked_iterator_tag checkedTag)
    {
        CString* ptr;
        CString* ptr2;
        int num;
        ptr = (CString*)((int)_Dest - ((int)_Last - (int)_First) / 12 * 12);
        ptr2 = _Last;
        if (_First != _Last)
        {
            num = (int)_Dest - (int)_Last;
            do
            {
                ptr2 = (CString*)((byte*)ptr2 - 12);
                hhz((CString*)(num + (int)ptr2), ptr2);
            }
            while (ptr2 != _First);
        }

        return ptr;
    }

    /// <summary>
    /// Builds one record at _Ptr from _Val through kdm, whereas the range helpers above copy
    /// through hhz.
    /// </summary>
    internal unsafe static void ConstructString(std.zt* self, CString* _Ptr, CString* _Val)
    {
        kdm(_Ptr, _Val);
    }

    /// <summary>
    /// Single-record release: the +8 pointer goes to qel only when the +4 int is non-negative.
    /// </summary>
    internal unsafe static void DestroyString(std.zt* self, CString* _Ptr)
    {
        if(*(int*)((byte*)_Ptr + 4) >= 0) {                        
            qel((void*)*(int*)((byte*)_Ptr + 8));
        }
    }
}

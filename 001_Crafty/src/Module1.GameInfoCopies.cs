/*
 * Copies and fills contiguous arrays of pointer slots for seven element types from the Crafty
 * namespaces, treating every slot as 4 bytes wide and doing the address arithmetic through int
 * casts. Most element types get the same set of helpers: a one-level dereference of an iterator
 * pointer, two functions that hand back tag values, a forward copy that returns the end of the
 * written block, a fill by count, a fill over a range, an empty routine, and a copy placed to end
 * at a given address that returns the start of the written block. The copy routines turn the byte
 * distance between _First and _Last into a slot count, turn that back into bytes, and pass the
 * byte count to Module1.memmove_s. The tag parameters of the copy and fill routines are never
 * read, so they only select an overload, and no method here keeps or shares any state.
 */
using System.Windows.Forms;

internal partial class Module1
{
    /// <summary>
    /// Copies the CRootFilter pointer slots in [_First, _Last) to _Dest and returns _Dest moved
    /// forward by the copied byte count, which is the slot just past the last one written. None of
    /// the three tag arguments is read.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootFilter** pjn(Crafty.Configuration.GameInfo.CRootFilter** _First, Crafty.Configuration.GameInfo.CRootFilter** _Last, Crafty.Configuration.GameInfo.CRootFilter** _Dest, std.random_access_iterator_tag __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        // The byte distance divided by 4 gives the slot count, so each slot is taken as 4 bytes
        // wide; _First at 0x1000 and _Last at 0x100C give num2 = 3.
        int num2 = ((int)_Last - (int)_First) >> 2;
        // Converts back to bytes for memmove_s: 3 slots give 12. Because of the shift, any
        // leftover bytes in a distance that is not a multiple of 4 are dropped.
        num = num2 * 4;
        // The end pointer is computed before the copy, so it is returned whether or not anything
        // is copied. With num2 of 0 it equals _Dest.
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        // The copy is skipped when the range holds no whole slot.
        if (num2 > 0)
        {
            // The same byte count is passed as the destination capacity and as the amount to copy,
            // so the caller must provide a destination with room for num bytes.
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CRootFilter**)ptr;
    }
    /// <summary>
    /// Returns the pointer stored at _It, one level of indirection removed. _It itself must point
    /// to readable memory.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CFileFilter** pjo(Crafty.Configuration.GameInfo.CFileFilter*** _It)
    {
        return *_It;
    }
    /// <summary>
    /// Returns the tag pointer it was given. _First and _Last are not read, so the result depends
    /// only on the first argument.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* pjp(std.random_access_iterator_tag* __unnamed000, Crafty.Configuration.GameInfo.CFileFilter*** _First, Crafty.Configuration.GameInfo.CFileFilter*** _Last)
    {
        return __unnamed000;
    }
    /// <summary>
    /// Returns a new default tag for any inputs; neither pointer is dereferenced.
    /// </summary>
    internal static unsafe std._Scalar_ptr_iterator_tag pjq(Crafty.Configuration.GameInfo.CFileFilter*** _First, Crafty.Configuration.GameInfo.CFileFilter*** _Last)
    {
        return new std._Scalar_ptr_iterator_tag();
    }
    /// <summary>
    /// Same slot copy as pjn, for CFileFilter slots: it returns _Dest plus 4 bytes for every copied
    /// slot, so two slots give _Dest + 8.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CFileFilter** pjr(Crafty.Configuration.GameInfo.CFileFilter** _First, Crafty.Configuration.GameInfo.CFileFilter** _Last, Crafty.Configuration.GameInfo.CFileFilter** _Dest, std.random_access_iterator_tag __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        // A signed distance, so an empty range gives 0 and no copy.
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0)
        {
            // Source and destination are both passed as raw addresses with a byte count of num2 *
            // 4.
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CFileFilter**)ptr;
    }
    /// <summary>
    /// Dereferences _It once to yield the CRootAndFileFilter slot pointer it holds.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter** pjs(Crafty.Configuration.GameInfo.CRootAndFileFilter*** _It)
    {
        return *_It;
    }
    /// <summary>
    /// Passes its first argument straight back; the range pointers only fix the parameter types.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* pjt(std.random_access_iterator_tag* __unnamed000, Crafty.Configuration.GameInfo.CRootAndFileFilter*** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter*** _Last)
    {
        return __unnamed000;
    }
    /// <summary>
    /// Produces a default tag whatever range is passed.
    /// </summary>
    internal static unsafe std._Scalar_ptr_iterator_tag pju(Crafty.Configuration.GameInfo.CRootAndFileFilter*** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter*** _Last)
    {
        return new std._Scalar_ptr_iterator_tag();
    }
    /// <summary>
    /// Copies the CRootAndFileFilter slots of [_First, _Last) forward to _Dest and returns the
    /// address just past the written block, for example _Dest + 20 for five slots.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter** pjv(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Last, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Dest, std.random_access_iterator_tag __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        // Five slots 20 bytes apart shift right by 2 to give 5.
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        // Computed up front so the empty case still returns a usable end equal to _Dest.
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0)
        {
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CRootAndFileFilter**)ptr;
    }
    /// <summary>
    /// Gives back the CString slot pointer that _It holds.
    /// </summary>
    internal static unsafe Crafty.Types.CString** pjw(Crafty.Types.CString*** _It)
    {
        return *_It;
    }
    /// <summary>
    /// Echoes the tag pointer and ignores both range arguments.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* pjx(std.random_access_iterator_tag* __unnamed000, Crafty.Types.CString*** _First, Crafty.Types.CString*** _Last)
    {
        return __unnamed000;
    }
    /// <summary>
    /// Returns a default-constructed tag; the CString range is never read.
    /// </summary>
    internal static unsafe std._Scalar_ptr_iterator_tag pjy(Crafty.Types.CString*** _First, Crafty.Types.CString*** _Last)
    {
        return new std._Scalar_ptr_iterator_tag();
    }
    /// <summary>
    /// Forward copy of CString pointer slots. Only the pointer values move; the strings they refer
    /// to are neither copied nor touched.
    /// </summary>
    internal static unsafe Crafty.Types.CString** pjz(Crafty.Types.CString** _First, Crafty.Types.CString** _Last, Crafty.Types.CString** _Dest, std.random_access_iterator_tag __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        // The slot count comes from the address gap, for example 0x3000 to 0x3008 gives 2.
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0)
        {
            // Runs only when at least one whole slot lies in the range.
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Types.CString**)ptr;
    }
    /// <summary>
    /// Returns the CEntityModel slot pointer stored at _It.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CEntityModel** pka(Crafty.Configuration.GameInfo.CEntityModel*** _It)
    {
        return *_It;
    }
    /// <summary>
    /// Hands back the given tag pointer unchanged.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* pkb(std.random_access_iterator_tag* __unnamed000, Crafty.Configuration.GameInfo.CEntityModel*** _First, Crafty.Configuration.GameInfo.CEntityModel*** _Last)
    {
        return __unnamed000;
    }
    /// <summary>
    /// Returns a default tag without looking at the range.
    /// </summary>
    internal static unsafe std._Scalar_ptr_iterator_tag pkc(Crafty.Configuration.GameInfo.CEntityModel*** _First, Crafty.Configuration.GameInfo.CEntityModel*** _Last)
    {
        return new std._Scalar_ptr_iterator_tag();
    }
    /// <summary>
    /// Copies CEntityModel pointer slots to _Dest and returns the slot after the last one written,
    /// so a caller can append further slots at the returned address.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CEntityModel** pkd(Crafty.Configuration.GameInfo.CEntityModel** _First, Crafty.Configuration.GameInfo.CEntityModel** _Last, Crafty.Configuration.GameInfo.CEntityModel** _Dest, std.random_access_iterator_tag __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        // With a gap of 16 bytes num2 becomes 4.
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        // For 4 slots the result is _Dest + 16.
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0)
        {
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CEntityModel**)ptr;
    }
    /// <summary>
    /// Returns the CGame slot pointer held at _It.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CGame** pke(Crafty.Configuration.GameInfo.CGame*** _It)
    {
        return *_It;
    }
    /// <summary>
    /// Returns __unnamed000; the CGame range is unused.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* pkf(std.random_access_iterator_tag* __unnamed000, Crafty.Configuration.GameInfo.CGame*** _First, Crafty.Configuration.GameInfo.CGame*** _Last)
    {
        return __unnamed000;
    }
    /// <summary>
    /// Returns a default tag for any CGame range.
    /// </summary>
    internal static unsafe std._Scalar_ptr_iterator_tag pkg(Crafty.Configuration.GameInfo.CGame*** _First, Crafty.Configuration.GameInfo.CGame*** _Last)
    {
        return new std._Scalar_ptr_iterator_tag();
    }
    /// <summary>
    /// Forward copy of CGame pointer slots. It returns _Dest plus the copied byte count, or _Dest
    /// itself for an empty range.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CGame** pkh(Crafty.Configuration.GameInfo.CGame** _First, Crafty.Configuration.GameInfo.CGame** _Last, Crafty.Configuration.GameInfo.CGame** _Dest, std.random_access_iterator_tag __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        // The number of 4-byte slots between _First and _Last.
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0)
        {
            // Destination capacity and copy length are both num bytes.
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CGame**)ptr;
    }
    /// <summary>
    /// Returns the CModification slot pointer stored at _It.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CModification** pki(Crafty.Configuration.GameInfo.CModification*** _It)
    {
        return *_It;
    }
    /// <summary>
    /// Returns the tag pointer argument itself.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* pkj(std.random_access_iterator_tag* __unnamed000, Crafty.Configuration.GameInfo.CModification*** _First, Crafty.Configuration.GameInfo.CModification*** _Last)
    {
        return __unnamed000;
    }
    /// <summary>
    /// A fresh default tag, whatever range is passed.
    /// </summary>
    internal static unsafe std._Scalar_ptr_iterator_tag pkk(Crafty.Configuration.GameInfo.CModification*** _First, Crafty.Configuration.GameInfo.CModification*** _Last)
    {
        return new std._Scalar_ptr_iterator_tag();
    }
    /// <summary>
    /// Copies CModification pointer slots forward and returns the end of the written block, using
    /// the same arithmetic as pjn.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CModification** pkl(Crafty.Configuration.GameInfo.CModification** _First, Crafty.Configuration.GameInfo.CModification** _Last, Crafty.Configuration.GameInfo.CModification** _Dest, std.random_access_iterator_tag __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        // For example, 0x4000 to 0x4004 gives one slot.
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        // With one slot the result is _Dest + 4.
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0)
        {
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CModification**)ptr;
    }
    /// <summary>
    /// The body is empty, so a call leaves every slot in the range as it was and reads none of its
    /// arguments.
    /// </summary>
    internal static unsafe void phu(Crafty.Configuration.GameInfo.CRootFilter** _First, Crafty.Configuration.GameInfo.CRootFilter** _Last, std.xl* __unnamed002, std._Scalar_ptr_iterator_tag __unnamed003)
    {
    }
    /// <summary>
    /// Writes the pointer held at _Val into _Count consecutive CRootFilter slots starting at
    /// _First. Nothing is returned, and the trailing tag arguments are not read.
    /// </summary>
    internal static unsafe void pkm(Crafty.Configuration.GameInfo.CRootFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CRootFilter** _Val, std.xl* __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        Crafty.Configuration.GameInfo.CRootFilter** ptr;
        uint num3;
        uint num = _Count;
        ptr = _First;
        // This guard keeps a _Count of 0 from writing anything. Without it the do-while would
        // write once, then num3 would wrap to 0xFFFFFFFF and the loop would run about four billion
        // more times.
        if (0u < _Count)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                // num3 holds the count still left after this write; with _Count = 3 it goes 2, 1,
                // 0, and the loop ends after the third slot.
                num = (num3 = num - 1u);
                // Steps one 4-byte slot. After the loop ptr is _First + 4 * _Count, but that end
                // is not handed back.
                ptr = (Crafty.Configuration.GameInfo.CRootFilter**)((int)ptr + 4);
            }
            while (num3 > 0u);
        }
    }
    /// <summary>
    /// Empty body: the CFileFilter range is left untouched.
    /// </summary>
    internal static unsafe void phx(Crafty.Configuration.GameInfo.CFileFilter** _First, Crafty.Configuration.GameInfo.CFileFilter** _Last, std.xn* __unnamed002, std._Scalar_ptr_iterator_tag __unnamed003)
    {
    }
    /// <summary>
    /// Fills _Count CFileFilter slots from _First with the pointer held at _Val. The value is read
    /// through _Val on each pass rather than once up front.
    /// </summary>
    internal static unsafe void pkn(Crafty.Configuration.GameInfo.CFileFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CFileFilter** _Val, std.xn* __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        Crafty.Configuration.GameInfo.CFileFilter** ptr;
        uint num3;
        uint num = _Count;
        ptr = _First;
        // A zero count returns at once, which the do-while below needs.
        if (0u < _Count)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                // Counts down to 0; with _Count = 2 exactly two slots are written.
                num = (num3 = num - 1u);
                // Moves to the next slot, 4 bytes on.
                ptr = (Crafty.Configuration.GameInfo.CFileFilter**)((int)ptr + 4);
            }
            while (num3 > 0u);
        }
    }
    /// <summary>
    /// Does nothing for any CRootAndFileFilter range.
    /// </summary>
    internal static unsafe void pia(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Last, std.xp* __unnamed002, std._Scalar_ptr_iterator_tag __unnamed003)
    {
    }
    /// <summary>
    /// Count-based fill of CRootAndFileFilter slots with the pointer held at _Val, covering _First
    /// through _First + 4 * (_Count - 1).
    /// </summary>
    internal static unsafe void pko(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Val, std.xp* __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        Crafty.Configuration.GameInfo.CRootAndFileFilter** ptr;
        uint num3;
        uint num = _Count;
        ptr = _First;
        // Stops a zero count from entering the loop.
        if (0u < _Count)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                // Remaining slots after this write; the loop continues while it is above 0.
                num = (num3 = num - 1u);
                ptr = (Crafty.Configuration.GameInfo.CRootAndFileFilter**)((int)ptr + 4);
            }
            while (num3 > 0u);
        }
    }
    /// <summary>
    /// Empty routine: no CString slot is read or written.
    /// </summary>
    internal static unsafe void pid(Crafty.Types.CString** _First, Crafty.Types.CString** _Last, std.xr* __unnamed002, std._Scalar_ptr_iterator_tag __unnamed003)
    {
    }
    /// <summary>
    /// Writes the pointer stored at _Val into _Count CString slots in a row. Only the slot values
    /// change; no string object is created or released.
    /// </summary>
    internal static unsafe void pkp(Crafty.Types.CString** _First, uint _Count, Crafty.Types.CString** _Val, std.xr* __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        Crafty.Types.CString** ptr;
        uint num3;
        uint num = _Count;
        ptr = _First;
        // With _Count of 0 no slot is written.
        if (0u < _Count)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                num = (num3 = num - 1u);
                // The next slot lies 4 bytes further on.
                ptr = (Crafty.Types.CString**)((int)ptr + 4);
            }
            while (num3 > 0u);
        }
    }
    /// <summary>
    /// Leaves the CEntityModel range as it is.
    /// </summary>
    internal static unsafe void pig(Crafty.Configuration.GameInfo.CEntityModel** _First, Crafty.Configuration.GameInfo.CEntityModel** _Last, std.xt* __unnamed002, std._Scalar_ptr_iterator_tag __unnamed003)
    {
    }
    /// <summary>
    /// Fills _Count CEntityModel slots starting at _First with the pointer held at _Val.
    /// </summary>
    internal static unsafe void pkq(Crafty.Configuration.GameInfo.CEntityModel** _First, uint _Count, Crafty.Configuration.GameInfo.CEntityModel** _Val, std.xt* __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        Crafty.Configuration.GameInfo.CEntityModel** ptr;
        uint num3;
        uint num = _Count;
        ptr = _First;
        // The guard runs before the first write because the loop tests only after writing.
        if (0u < _Count)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                // For _Count = 1 num3 becomes 0 after one write, so the loop stops.
                num = (num3 = num - 1u);
                ptr = (Crafty.Configuration.GameInfo.CEntityModel**)((int)ptr + 4);
            }
            while (num3 > 0u);
        }
    }
    /// <summary>
    /// Empty body; nothing in the CGame range changes.
    /// </summary>
    internal static unsafe void pij(Crafty.Configuration.GameInfo.CGame** _First, Crafty.Configuration.GameInfo.CGame** _Last, std.zn* __unnamed002, std._Scalar_ptr_iterator_tag __unnamed003)
    {
    }
    /// <summary>
    /// Writes the pointer held at _Val into _Count CGame slots, 4 bytes apart.
    /// </summary>
    internal static unsafe void pkr(Crafty.Configuration.GameInfo.CGame** _First, uint _Count, Crafty.Configuration.GameInfo.CGame** _Val, std.zn* __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        Crafty.Configuration.GameInfo.CGame** ptr;
        uint num3;
        uint num = _Count;
        ptr = _First;
        // A zero _Count skips the loop.
        if (0u < _Count)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                num = (num3 = num - 1u);
                // Advances by one slot.
                ptr = (Crafty.Configuration.GameInfo.CGame**)((int)ptr + 4);
            }
            while (num3 > 0u);
        }
    }
    /// <summary>
    /// Does nothing with the CModification range or the other arguments.
    /// </summary>
    internal static unsafe void pim(Crafty.Configuration.GameInfo.CModification** _First, Crafty.Configuration.GameInfo.CModification** _Last, std.zp* __unnamed002, std._Scalar_ptr_iterator_tag __unnamed003)
    {
    }
    /// <summary>
    /// Count-based fill of CModification slots with the pointer held at _Val.
    /// </summary>
    internal static unsafe void pks(Crafty.Configuration.GameInfo.CModification** _First, uint _Count, Crafty.Configuration.GameInfo.CModification** _Val, std.zp* __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        Crafty.Configuration.GameInfo.CModification** ptr;
        uint num3;
        uint num = _Count;
        ptr = _First;
        // No write for a count of 0.
        if (0u < _Count)
        {
            do
            {
                *(int*)ptr = *(int*)_Val;
                // Decrements and tests the remaining count in one step.
                num = (num3 = num - 1u);
                ptr = (Crafty.Configuration.GameInfo.CModification**)((int)ptr + 4);
            }
            while (num3 > 0u);
        }
    }
    /// <summary>
    /// Copies CRootFilter slots forward like pjn but holds the slot count as unsigned, and returns
    /// _Dest advanced by the copied bytes. The last argument is not read.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootFilter** pkt(Crafty.Configuration.GameInfo.CRootFilter** _First, Crafty.Configuration.GameInfo.CRootFilter** _Last, Crafty.Configuration.GameInfo.CRootFilter** _Dest, std.xl* __unnamed003)
    {
        int num;
        // The signed address gap, shifted, then viewed as unsigned: 0x1000 to 0x1010 gives 4.
        uint num2 = (uint)(((int)_Last - (int)_First) >> 2);
        num = (int)num2 * 4;
        // For 4 slots the return value is _Dest + 16.
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0u)
        {
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CRootFilter**)ptr;
    }
    /// <summary>
    /// Fills [_First, _Last) with the pointer held at _Val. _Last must be reachable from _First in
    /// whole 4-byte steps, because the loop stops only when the two are exactly equal.
    /// </summary>
    internal static unsafe void pku(Crafty.Configuration.GameInfo.CRootFilter** _First, Crafty.Configuration.GameInfo.CRootFilter** _Last, Crafty.Configuration.GameInfo.CRootFilter** _Val)
    {
        // Equal pointers mean an empty range, and nothing is written.
        if (_First != _Last)
        {
            do
            {
                *(int*)_First = *(int*)_Val;
                // _First itself serves as the cursor, since the caller's pointer is a by-value
                // copy.
                _First = (Crafty.Configuration.GameInfo.CRootFilter**)((int)_First + 4);
            }
            while (_First != _Last);
        }
    }
    /// <summary>
    /// Returns a default move tag; the argument is not read.
    /// </summary>
    internal static unsafe std._Undefined_move_tag pkv(Crafty.Configuration.GameInfo.CRootFilter*** __unnamed000)
    {
        return new std._Undefined_move_tag();
    }
    /// <summary>
    /// Copies [_First, _Last) so that the copy ends just before _Dest, and returns where it starts.
    /// For example, 3 slots with _Dest at 0x2010 are written to 0x2004 through 0x200F, and 0x2004
    /// is returned.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootFilter** pkw(Crafty.Configuration.GameInfo.CRootFilter** _First, Crafty.Configuration.GameInfo.CRootFilter** _Last, Crafty.Configuration.GameInfo.CRootFilter** _Dest, std.random_access_iterator_tag _First_dest_cat, std._Undefined_move_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        Crafty.Configuration.GameInfo.CRootFilter** ptr;
        // The slot count is taken from the source range, exactly as in the forward copy.
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        // Steps back from _Dest by the byte count, so _Dest marks the end of the destination, not
        // its start.
        ptr = (Crafty.Configuration.GameInfo.CRootFilter**)((int)_Dest - num);
        if (num2 > 0)
        {
            // Receives the computed start, not _Dest, as its target.
            Module1.memmove_s(ptr, (uint)num, _First, (uint)num);
        }
        // The start is returned even for an empty range, where it equals _Dest.
        return ptr;
    }
    /// <summary>
    /// Unsigned-count forward copy of CFileFilter slots; it returns the address after the last
    /// written slot.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CFileFilter** pkx(Crafty.Configuration.GameInfo.CFileFilter** _First, Crafty.Configuration.GameInfo.CFileFilter** _Last, Crafty.Configuration.GameInfo.CFileFilter** _Dest, std.xn* __unnamed003)
    {
        int num;
        // Two slots 8 bytes apart give num2 = 2.
        uint num2 = (uint)(((int)_Last - (int)_First) >> 2);
        num = (int)num2 * 4;
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0u)
        {
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CFileFilter**)ptr;
    }
    /// <summary>
    /// Writes the pointer held at _Val into every CFileFilter slot from _First up to, but not
    /// including, _Last.
    /// </summary>
    internal static unsafe void pky(Crafty.Configuration.GameInfo.CFileFilter** _First, Crafty.Configuration.GameInfo.CFileFilter** _Last, Crafty.Configuration.GameInfo.CFileFilter** _Val)
    {
        // Skips all writes when the range is empty.
        if (_First != _Last)
        {
            do
            {
                *(int*)_First = *(int*)_Val;
                _First = (Crafty.Configuration.GameInfo.CFileFilter**)((int)_First + 4);
            }
            while (_First != _Last);
        }
    }
    /// <summary>
    /// Returns a default move tag for any argument.
    /// </summary>
    internal static unsafe std._Undefined_move_tag pkz(Crafty.Configuration.GameInfo.CFileFilter*** __unnamed000)
    {
        return new std._Undefined_move_tag();
    }
    /// <summary>
    /// Places the copy of [_First, _Last) so that it ends at _Dest, and returns the start of the
    /// copied block.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CFileFilter** pla(Crafty.Configuration.GameInfo.CFileFilter** _First, Crafty.Configuration.GameInfo.CFileFilter** _Last, Crafty.Configuration.GameInfo.CFileFilter** _Dest, std.random_access_iterator_tag _First_dest_cat, std._Undefined_move_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        Crafty.Configuration.GameInfo.CFileFilter** ptr;
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        // For 2 slots the block starts 8 bytes below _Dest.
        ptr = (Crafty.Configuration.GameInfo.CFileFilter**)((int)_Dest - num);
        if (num2 > 0)
        {
            Module1.memmove_s(ptr, (uint)num, _First, (uint)num);
        }
        return ptr;
    }
    /// <summary>
    /// Forward copy of CRootAndFileFilter slots with an unsigned slot count; it returns _Dest plus
    /// the copied bytes.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter** plb(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Last, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Dest, std.xp* __unnamed003)
    {
        int num;
        uint num2 = (uint)(((int)_Last - (int)_First) >> 2);
        num = (int)num2 * 4;
        // The end address is computed before memmove_s is called.
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0u)
        {
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CRootAndFileFilter**)ptr;
    }
    /// <summary>
    /// Range fill of CRootAndFileFilter slots with the pointer held at _Val; the loop ends only
    /// when _First reaches _Last exactly.
    /// </summary>
    internal static unsafe void plc(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Last, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Val)
    {
        if (_First != _Last)
        {
            do
            {
                *(int*)_First = *(int*)_Val;
                _First = (Crafty.Configuration.GameInfo.CRootAndFileFilter**)((int)_First + 4);
            }
            while (_First != _Last);
        }
    }
    /// <summary>
    /// Returns a default move tag; the argument is not read.
    /// </summary>
    internal static unsafe std._Undefined_move_tag pld(Crafty.Configuration.GameInfo.CRootAndFileFilter*** __unnamed000)
    {
        return new std._Undefined_move_tag();
    }
    /// <summary>
    /// Copy that ends at _Dest for CRootAndFileFilter slots; the returned pointer is _Dest minus 4
    /// bytes per slot.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter** ple(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Last, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Dest, std.random_access_iterator_tag _First_dest_cat, std._Undefined_move_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        Crafty.Configuration.GameInfo.CRootAndFileFilter** ptr;
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        // _Dest minus the byte count gives the first slot to write.
        ptr = (Crafty.Configuration.GameInfo.CRootAndFileFilter**)((int)_Dest - num);
        if (num2 > 0)
        {
            Module1.memmove_s(ptr, (uint)num, _First, (uint)num);
        }
        return ptr;
    }
    /// <summary>
    /// Copies CString pointer slots forward; the count is unsigned and the end of the written block
    /// is returned.
    /// </summary>
    internal static unsafe Crafty.Types.CString** plf(Crafty.Types.CString** _First, Crafty.Types.CString** _Last, Crafty.Types.CString** _Dest, std.xr* __unnamed003)
    {
        int num;
        uint num2 = (uint)(((int)_Last - (int)_First) >> 2);
        num = (int)num2 * 4;
        // For 3 slots this is _Dest + 12.
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0u)
        {
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Types.CString**)ptr;
    }
    /// <summary>
    /// Sets each CString slot in [_First, _Last) to the pointer held at _Val, leaving every CString
    /// slot pointing at the same string.
    /// </summary>
    internal static unsafe void plg(Crafty.Types.CString** _First, Crafty.Types.CString** _Last, Crafty.Types.CString** _Val)
    {
        if (_First != _Last)
        {
            do
            {
                *(int*)_First = *(int*)_Val;
                _First = (Crafty.Types.CString**)((int)_First + 4);
            }
            while (_First != _Last);
        }
    }
    /// <summary>
    /// Returns a default move tag.
    /// </summary>
    internal static unsafe std._Undefined_move_tag plh(Crafty.Types.CString*** __unnamed000)
    {
        return new std._Undefined_move_tag();
    }
    /// <summary>
    /// Writes the CString slots so that they finish at _Dest, and returns the lowest written
    /// address.
    /// </summary>
    internal static unsafe Crafty.Types.CString** pli(Crafty.Types.CString** _First, Crafty.Types.CString** _Last, Crafty.Types.CString** _Dest, std.random_access_iterator_tag _First_dest_cat, std._Undefined_move_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        Crafty.Types.CString** ptr;
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        // For example, _Dest at 0x5010 and 4 slots give a start of 0x5000.
        ptr = (Crafty.Types.CString**)((int)_Dest - num);
        if (num2 > 0)
        {
            Module1.memmove_s(ptr, (uint)num, _First, (uint)num);
        }
        return ptr;
    }
    /// <summary>
    /// Forward copy of CEntityModel slots with an unsigned count, returning the end of the written
    /// block.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CEntityModel** plj(Crafty.Configuration.GameInfo.CEntityModel** _First, Crafty.Configuration.GameInfo.CEntityModel** _Last, Crafty.Configuration.GameInfo.CEntityModel** _Dest, std.xt* __unnamed003)
    {
        int num;
        uint num2 = (uint)(((int)_Last - (int)_First) >> 2);
        num = (int)num2 * 4;
        // An empty range makes this equal to _Dest.
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0u)
        {
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CEntityModel**)ptr;
    }
    /// <summary>
    /// Fills a CEntityModel range with the pointer held at _Val, one 4-byte slot at a time.
    /// </summary>
    internal static unsafe void plk(Crafty.Configuration.GameInfo.CEntityModel** _First, Crafty.Configuration.GameInfo.CEntityModel** _Last, Crafty.Configuration.GameInfo.CEntityModel** _Val)
    {
        if (_First != _Last)
        {
            do
            {
                *(int*)_First = *(int*)_Val;
                _First = (Crafty.Configuration.GameInfo.CEntityModel**)((int)_First + 4);
            }
            while (_First != _Last);
        }
    }
    /// <summary>
    /// Returns a default move tag.
    /// </summary>
    internal static unsafe std._Undefined_move_tag pll(Crafty.Configuration.GameInfo.CEntityModel*** __unnamed000)
    {
        return new std._Undefined_move_tag();
    }
    /// <summary>
    /// CEntityModel copy placed to end at _Dest; the return value is where the copied block begins.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CEntityModel** plm(Crafty.Configuration.GameInfo.CEntityModel** _First, Crafty.Configuration.GameInfo.CEntityModel** _Last, Crafty.Configuration.GameInfo.CEntityModel** _Dest, std.random_access_iterator_tag _First_dest_cat, std._Undefined_move_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        Crafty.Configuration.GameInfo.CEntityModel** ptr;
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        // The destination start lies num bytes below _Dest.
        ptr = (Crafty.Configuration.GameInfo.CEntityModel**)((int)_Dest - num);
        if (num2 > 0)
        {
            Module1.memmove_s(ptr, (uint)num, _First, (uint)num);
        }
        return ptr;
    }
    /// <summary>
    /// Forward copy of CGame slots with an unsigned count; it returns the slot after the last
    /// written.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CGame** pln(Crafty.Configuration.GameInfo.CGame** _First, Crafty.Configuration.GameInfo.CGame** _Last, Crafty.Configuration.GameInfo.CGame** _Dest, std.zn* __unnamed003)
    {
        int num;
        uint num2 = (uint)(((int)_Last - (int)_First) >> 2);
        num = (int)num2 * 4;
        // For one slot the result is _Dest + 4.
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0u)
        {
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CGame**)ptr;
    }
    /// <summary>
    /// Writes the pointer held at _Val into each CGame slot of [_First, _Last).
    /// </summary>
    internal static unsafe void plo(Crafty.Configuration.GameInfo.CGame** _First, Crafty.Configuration.GameInfo.CGame** _Last, Crafty.Configuration.GameInfo.CGame** _Val)
    {
        if (_First != _Last)
        {
            do
            {
                *(int*)_First = *(int*)_Val;
                _First = (Crafty.Configuration.GameInfo.CGame**)((int)_First + 4);
            }
            while (_First != _Last);
        }
    }
    /// <summary>
    /// Returns a default move tag; the argument is not read.
    /// </summary>
    internal static unsafe std._Undefined_move_tag plp(Crafty.Configuration.GameInfo.CGame*** __unnamed000)
    {
        return new std._Undefined_move_tag();
    }
    /// <summary>
    /// CGame copy placed to end at _Dest, returning the block's first slot.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CGame** plq(Crafty.Configuration.GameInfo.CGame** _First, Crafty.Configuration.GameInfo.CGame** _Last, Crafty.Configuration.GameInfo.CGame** _Dest, std.random_access_iterator_tag _First_dest_cat, std._Undefined_move_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        Crafty.Configuration.GameInfo.CGame** ptr;
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        // Stepping back num bytes finds where the first source slot lands.
        ptr = (Crafty.Configuration.GameInfo.CGame**)((int)_Dest - num);
        if (num2 > 0)
        {
            Module1.memmove_s(ptr, (uint)num, _First, (uint)num);
        }
        return ptr;
    }
    /// <summary>
    /// Forward copy of CModification slots with an unsigned count; the return value is _Dest plus
    /// the copied byte count.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CModification** plr(Crafty.Configuration.GameInfo.CModification** _First, Crafty.Configuration.GameInfo.CModification** _Last, Crafty.Configuration.GameInfo.CModification** _Dest, std.zp* __unnamed003)
    {
        int num;
        uint num2 = (uint)(((int)_Last - (int)_First) >> 2);
        num = (int)num2 * 4;
        // Computed before the copy, so the empty case returns _Dest.
        byte* ptr = (byte*)(num + (int)(void*)_Dest);
        if (num2 > 0u)
        {
            Module1.memmove_s(_Dest, (uint)num, _First, (uint)num);
        }
        return (Crafty.Configuration.GameInfo.CModification**)ptr;
    }
    /// <summary>
    /// Fills a CModification range with the pointer held at _Val. The loop condition needs _Last to
    /// be an exact multiple of 4 bytes past _First.
    /// </summary>
    internal static unsafe void pls(Crafty.Configuration.GameInfo.CModification** _First, Crafty.Configuration.GameInfo.CModification** _Last, Crafty.Configuration.GameInfo.CModification** _Val)
    {
        if (_First != _Last)
        {
            do
            {
                *(int*)_First = *(int*)_Val;
                _First = (Crafty.Configuration.GameInfo.CModification**)((int)_First + 4);
            }
            while (_First != _Last);
        }
    }
    /// <summary>
    /// Returns a default move tag.
    /// </summary>
    internal static unsafe std._Undefined_move_tag plt(Crafty.Configuration.GameInfo.CModification*** __unnamed000)
    {
        return new std._Undefined_move_tag();
    }
    /// <summary>
    /// Copies CModification slots so they end at _Dest, and returns their new starting address.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CModification** plu(Crafty.Configuration.GameInfo.CModification** _First, Crafty.Configuration.GameInfo.CModification** _Last, Crafty.Configuration.GameInfo.CModification** _Dest, std.random_access_iterator_tag _First_dest_cat, std._Undefined_move_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        int num;
        Crafty.Configuration.GameInfo.CModification** ptr;
        int num2 = ((int)_Last - (int)_First) >> 2;
        num = num2 * 4;
        // With 5 slots the start is _Dest - 20.
        ptr = (Crafty.Configuration.GameInfo.CModification**)((int)_Dest - num);
        if (num2 > 0)
        {
            Module1.memmove_s(ptr, (uint)num, _First, (uint)num);
        }
        return ptr;
    }
    /// <summary>
    /// Returns the CRootFilter slot pointer stored at _It. The tag argument only selects this
    /// overload and is not read.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootFilter** pjk(Crafty.Configuration.GameInfo.CRootFilter*** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001)
    {
        return *_It;
    }
    /// <summary>
    /// Same result as the one-argument pjo above; the tag is ignored.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CFileFilter** pjo(Crafty.Configuration.GameInfo.CFileFilter*** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001)
    {
        return *_It;
    }
    /// <summary>
    /// Matches the one-argument pjs and dereferences _It once.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter** pjs(Crafty.Configuration.GameInfo.CRootAndFileFilter*** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001)
    {
        return *_It;
    }
    /// <summary>
    /// Like the one-argument pjw: returns *_It and leaves the tag unused.
    /// </summary>
    internal static unsafe Crafty.Types.CString** pjw(Crafty.Types.CString*** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001)
    {
        return *_It;
    }
    /// <summary>
    /// Same value as the one-argument pka; the tag has no effect.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CEntityModel** pka(Crafty.Configuration.GameInfo.CEntityModel*** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001)
    {
        return *_It;
    }
    /// <summary>
    /// Same as the one-argument pke; only the parameter list differs.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CGame** pke(Crafty.Configuration.GameInfo.CGame*** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001)
    {
        return *_It;
    }
    /// <summary>
    /// Returns *_It just as the one-argument pki does; the extra tag only picks this overload.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CModification** pki(Crafty.Configuration.GameInfo.CModification*** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001)
    {
        return *_It;
    }
}

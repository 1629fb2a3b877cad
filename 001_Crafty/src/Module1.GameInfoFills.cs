internal partial class Module1
{
    /// <summary>
    /// Writes the pointer held in *_Val into _Count consecutive CRootFilter* slots starting at
    /// _First. With _Count 3 it sets _First[0], _First[1] and _First[2] to the same pointer and
    /// returns nothing. The caller must supply at least _Count writable slots.
    /// </summary>
    internal static unsafe void FillN(Crafty.Configuration.GameInfo.CRootFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CRootFilter** _Val)
    {
        Crafty.Configuration.GameInfo.CRootFilter** cursor;
        uint remaining = _Count;
        cursor = _First;
        // The loop is a do-while, so this guard is what keeps a _Count of 0 from writing a slot.
        // Without it, remaining would wrap from 0 to uint.MaxValue after the first pass and the
        // loop would run far past the range.
        if (0u < _Count)
        {
            // *_Val is dereferenced again on every pass rather than read once, so each slot
            // receives whatever *_Val holds at that step.
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                // Adding 1 to a pointer-to-pointer advances one element, not one byte.
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Same fill as the CRootFilter overload, for CFileFilter* slots. Each of the _Count slots from
    /// _First gets the pointer held in *_Val, and a count of zero leaves memory untouched.
    /// </summary>
    internal static unsafe void FillN(Crafty.Configuration.GameInfo.CFileFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CFileFilter** _Val)
    {
        Crafty.Configuration.GameInfo.CFileFilter** cursor;
        uint remaining = _Count;
        cursor = _First;
        // Only a positive count enters the do-while, so the loop body runs exactly _Count times.
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Fills _Count CRootAndFileFilter* slots from _First with the pointer in *_Val. For example,
    /// _Count 2 writes _First[0] and _First[1] and stops once remaining reaches 0.
    /// </summary>
    internal static unsafe void FillN(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Val)
    {
        Crafty.Configuration.GameInfo.CRootAndFileFilter** cursor;
        uint remaining = _Count;
        cursor = _First;
        // A zero count skips the loop entirely; the do-while would otherwise always execute once.
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Fills _Count CString* slots from _First with the pointer read from *_Val. Only the pointer
    /// values are copied; the CString objects they point to are neither read nor created here.
    /// </summary>
    internal static unsafe void FillN(Crafty.Types.CString** _First, uint _Count, Crafty.Types.CString** _Val)
    {
        Crafty.Types.CString** cursor;
        uint remaining = _Count;
        cursor = _First;
        // The guard keeps an empty request from touching _First at all.
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Fills _Count CEntityModel* slots from _First with the pointer in *_Val, counting remaining
    /// down from _Count to 0 while cursor walks forward one slot per pass.
    /// </summary>
    internal static unsafe void FillN(Crafty.Configuration.GameInfo.CEntityModel** _First, uint _Count, Crafty.Configuration.GameInfo.CEntityModel** _Val)
    {
        Crafty.Configuration.GameInfo.CEntityModel** cursor;
        uint remaining = _Count;
        cursor = _First;
        // Guards the do-while so that a zero count writes nothing.
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Fills _Count CGame* slots from _First with the pointer held in *_Val. The last slot written
    /// is _First[_Count - 1].
    /// </summary>
    internal static unsafe void FillN(Crafty.Configuration.GameInfo.CGame** _First, uint _Count, Crafty.Configuration.GameInfo.CGame** _Val)
    {
        Crafty.Configuration.GameInfo.CGame** cursor;
        uint remaining = _Count;
        cursor = _First;
        // With _Count 0 the method returns without reading *_Val.
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Fills _Count CModification* slots from _First with the pointer in *_Val. This is the same
    /// countdown loop as the other FillN overloads, specialised for this element type.
    /// </summary>
    internal static unsafe void FillN(Crafty.Configuration.GameInfo.CModification** _First, uint _Count, Crafty.Configuration.GameInfo.CModification** _Val)
    {
        Crafty.Configuration.GameInfo.CModification** cursor;
        uint remaining = _Count;
        cursor = _First;
        // Skipping the loop on zero count avoids one stray write through _First.
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Copies the CRootFilter* values in [_First, _Last) to _Dest with memmove_s. It returns _Dest
    /// advanced past the copied block, which is one past the last slot written. Only the three
    /// pointer arguments affect the result.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootFilter** UninitializedMove(Crafty.Configuration.GameInfo.CRootFilter** _First, Crafty.Configuration.GameInfo.CRootFilter** _Last, Crafty.Configuration.GameInfo.CRootFilter** _Dest, std.xl* _Al, std._Undefined_move_tag moveTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        // count is the element distance between the two pointers. byteCount takes each element as
        // 4 bytes, so a range of 5 pointers gives 20 bytes and end = _Dest + 20 bytes.
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        // end is computed before the copy and is returned even when nothing is copied, so an empty
        // range returns _Dest unchanged.
        Crafty.Configuration.GameInfo.CRootFilter** end = (Crafty.Configuration.GameInfo.CRootFilter**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            // memmove_s receives the same byte count as both destination capacity and source
            // length. Because it is a move, overlapping source and destination ranges are still
            // copied correctly.
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Backward copy for CRootFilter*: _Dest marks the end of the target, so the block lands in
    /// [_Dest - byteCount, _Dest). The method returns the new start. For example, 3 pointers with
    /// _Dest at address 100 give start 88.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootFilter** CopyBackward(Crafty.Configuration.GameInfo.CRootFilter** _First, Crafty.Configuration.GameInfo.CRootFilter** _Last, Crafty.Configuration.GameInfo.CRootFilter** _Dest, std.random_access_iterator_tag iteratorTag, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        Crafty.Configuration.GameInfo.CRootFilter** start;
        // count is signed here, so only a positive distance performs the copy. An empty range
        // returns start equal to _Dest.
        int count = (int)(_Last - _First);
        byteCount = count * 4;
        // start is found by stepping back byteCount bytes from _Dest. This lets a caller shift a
        // block toward higher addresses inside one buffer, with memmove_s keeping the overlapping
        // bytes correct.
        start = (Crafty.Configuration.GameInfo.CRootFilter**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            memmove_s(start, (uint)byteCount, _First, (uint)byteCount);
        }
        return start;
    }
    /// <summary>
    /// Copies [_First, _Last) of CFileFilter* to _Dest through memmove_s and returns _Dest plus
    /// count × 4 bytes. Copying 2 pointers, for instance, returns _Dest + 8 bytes.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CFileFilter** UninitializedMove(Crafty.Configuration.GameInfo.CFileFilter** _First, Crafty.Configuration.GameInfo.CFileFilter** _Last, Crafty.Configuration.GameInfo.CFileFilter** _Dest, std.xn* _Al, std._Undefined_move_tag moveTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        // The byte size is the element count times 4, and that same value is used for both sides
        // of memmove_s.
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CFileFilter** end = (Crafty.Configuration.GameInfo.CFileFilter**)((byte*)_Dest + byteCount);
        // A zero-length range skips memmove_s but still returns the computed end, which then
        // equals _Dest.
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies the CFileFilter* range so that it ends exactly at _Dest, and returns the first slot
    /// of the copied block. Callers chaining backward copies can pass this result as the next
    /// _Dest.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CFileFilter** CopyBackward(Crafty.Configuration.GameInfo.CFileFilter** _First, Crafty.Configuration.GameInfo.CFileFilter** _Last, Crafty.Configuration.GameInfo.CFileFilter** _Dest, std.random_access_iterator_tag iteratorTag, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        Crafty.Configuration.GameInfo.CFileFilter** start;
        int count = (int)(_Last - _First);
        byteCount = count * 4;
        // With 4 pointers, byteCount is 16, so the block starts 16 bytes before _Dest.
        start = (Crafty.Configuration.GameInfo.CFileFilter**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            memmove_s(start, (uint)byteCount, _First, (uint)byteCount);
        }
        return start;
    }
    /// <summary>
    /// Moves the CRootAndFileFilter* values in [_First, _Last) to start at _Dest. It returns the
    /// address just past the last moved value, so a caller can keep appending from there.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter** UninitializedMove(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Last, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Dest, std.xp* _Al, std._Undefined_move_tag moveTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        // The pointer difference is counted in elements, then scaled to bytes at 4 per element.
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CRootAndFileFilter** end = (Crafty.Configuration.GameInfo.CRootAndFileFilter**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        // The returned end does not depend on whether memmove_s ran; it is always _Dest +
        // byteCount.
        return end;
    }
    /// <summary>
    /// Backward copy of CRootAndFileFilter* pointers into the slots immediately preceding _Dest.
    /// The return value is the lowest slot written, or _Dest itself when the range is empty.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter** CopyBackward(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Last, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Dest, std.random_access_iterator_tag iteratorTag, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        Crafty.Configuration.GameInfo.CRootAndFileFilter** start;
        int count = (int)(_Last - _First);
        byteCount = count * 4;
        start = (Crafty.Configuration.GameInfo.CRootAndFileFilter**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            // memmove_s handles overlap, so moving a tail one or more slots later within the same
            // array keeps every value intact.
            memmove_s(start, (uint)byteCount, _First, (uint)byteCount);
        }
        return start;
    }
    /// <summary>
    /// Copies CString* values from [_First, _Last) into _Dest with memmove_s. Only the pointer
    /// values move; no CString is constructed or destroyed. It returns the slot after the last one
    /// written.
    /// </summary>
    internal static unsafe Crafty.Types.CString** UninitializedMove(Crafty.Types.CString** _First, Crafty.Types.CString** _Last, Crafty.Types.CString** _Dest, std.xr* _Al, std._Undefined_move_tag moveTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        // For a range of 3 CString pointers, byteCount is 12 and the returned end is _Dest + 12
        // bytes.
        byteCount = (int)count * 4;
        Crafty.Types.CString** end = (Crafty.Types.CString**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Places the CString* range so that its last element sits just before _Dest, and returns the
    /// block's first slot, _Dest - count × 4 bytes.
    /// </summary>
    internal static unsafe Crafty.Types.CString** CopyBackward(Crafty.Types.CString** _First, Crafty.Types.CString** _Last, Crafty.Types.CString** _Dest, std.random_access_iterator_tag iteratorTag, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        Crafty.Types.CString** start;
        int count = (int)(_Last - _First);
        byteCount = count * 4;
        start = (Crafty.Types.CString**)((byte*)_Dest - byteCount);
        // The copy runs only for a positive element count; the returned start is computed either
        // way.
        if (count > 0)
        {
            memmove_s(start, (uint)byteCount, _First, (uint)byteCount);
        }
        return start;
    }
    /// <summary>
    /// Moves CEntityModel* values from [_First, _Last) to _Dest with an overlap-tolerant byte copy.
    /// It returns _Dest + count × 4 bytes.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CEntityModel** UninitializedMove(Crafty.Configuration.GameInfo.CEntityModel** _First, Crafty.Configuration.GameInfo.CEntityModel** _Last, Crafty.Configuration.GameInfo.CEntityModel** _Dest, std.xt* _Al, std._Undefined_move_tag moveTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CEntityModel** end = (Crafty.Configuration.GameInfo.CEntityModel**)((byte*)_Dest + byteCount);
        // The unsigned count is tested against zero, so an empty range makes no memmove_s call.
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies the CEntityModel* range backward so that it ends at _Dest. It returns the start of
    /// the written block: _Dest minus 4 bytes per element.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CEntityModel** CopyBackward(Crafty.Configuration.GameInfo.CEntityModel** _First, Crafty.Configuration.GameInfo.CEntityModel** _Last, Crafty.Configuration.GameInfo.CEntityModel** _Dest, std.random_access_iterator_tag iteratorTag, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        Crafty.Configuration.GameInfo.CEntityModel** start;
        int count = (int)(_Last - _First);
        byteCount = count * 4;
        // Example: 2 pointers give byteCount 8, and start points two slots below _Dest.
        start = (Crafty.Configuration.GameInfo.CEntityModel**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            memmove_s(start, (uint)byteCount, _First, (uint)byteCount);
        }
        return start;
    }
    /// <summary>
    /// Moves CGame* values from [_First, _Last) to _Dest through memmove_s. The returned pointer is
    /// the end of the written block, ready as the next insertion point.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CGame** UninitializedMove(Crafty.Configuration.GameInfo.CGame** _First, Crafty.Configuration.GameInfo.CGame** _Last, Crafty.Configuration.GameInfo.CGame** _Dest, std.zn* _Al, std._Undefined_move_tag moveTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        // Each element is counted as 4 bytes, so count × 4 is both the memmove_s size and the end
        // offset.
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CGame** end = (Crafty.Configuration.GameInfo.CGame**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Backward copy for CGame*: the result occupies the count slots just before _Dest, and their
    /// first address is returned.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CGame** CopyBackward(Crafty.Configuration.GameInfo.CGame** _First, Crafty.Configuration.GameInfo.CGame** _Last, Crafty.Configuration.GameInfo.CGame** _Dest, std.random_access_iterator_tag iteratorTag, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        Crafty.Configuration.GameInfo.CGame** start;
        int count = (int)(_Last - _First);
        byteCount = count * 4;
        // start is computed before the copy so that the same address serves both as memmove_s
        // target and as the return value.
        start = (Crafty.Configuration.GameInfo.CGame**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            memmove_s(start, (uint)byteCount, _First, (uint)byteCount);
        }
        return start;
    }
    /// <summary>
    /// Moves CModification* values from [_First, _Last) to _Dest and returns the slot after the
    /// last one written. For a one-element range, that is _Dest + 4 bytes.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CModification** UninitializedMove(Crafty.Configuration.GameInfo.CModification** _First, Crafty.Configuration.GameInfo.CModification** _Last, Crafty.Configuration.GameInfo.CModification** _Dest, std.zp* _Al, std._Undefined_move_tag moveTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CModification** end = (Crafty.Configuration.GameInfo.CModification**)((byte*)_Dest + byteCount);
        // Zero elements means no call to memmove_s, and the result equals _Dest.
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Backward copy for CModification* pointers, landing in [_Dest - count × 4 bytes, _Dest). It
    /// returns the low end of that block.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CModification** CopyBackward(Crafty.Configuration.GameInfo.CModification** _First, Crafty.Configuration.GameInfo.CModification** _Last, Crafty.Configuration.GameInfo.CModification** _Dest, std.random_access_iterator_tag iteratorTag, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        Crafty.Configuration.GameInfo.CModification** start;
        int count = (int)(_Last - _First);
        byteCount = count * 4;
        start = (Crafty.Configuration.GameInfo.CModification**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            // The overlap-safe move lets source and target share one buffer when shifting elements
            // upward.
            memmove_s(start, (uint)byteCount, _First, (uint)byteCount);
        }
        return start;
    }
    /// <summary>
    /// Returns the category pointer it was handed, unchanged. The iterator argument plays no part
    /// in the result.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* category, Crafty.Configuration.GameInfo.CRootFilter*** iterator)
    {
        return category;
    }
    /// <summary>
    /// Fills _Count CRootFilter* slots from _First with *_Val, using the same countdown loop as
    /// FillN. The trailing tag arguments do not change what gets written.
    /// </summary>
    internal static unsafe void FillNRandomAccess(Crafty.Configuration.GameInfo.CRootFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CRootFilter** _Val, std.random_access_iterator_tag iteratorTag, std._Range_checked_iterator_tag checkedTag)
    {
        Crafty.Configuration.GameInfo.CRootFilter** cursor;
        uint remaining = _Count;
        cursor = _First;
        // As in FillN, this guard stops the do-while from writing once when _Count is 0.
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Hands back the given random-access category pointer for a CFileFilter** iterator. Nothing is
    /// read through either argument.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* category, Crafty.Configuration.GameInfo.CFileFilter*** iterator)
    {
        return category;
    }
    /// <summary>
    /// Writes *_Val into each of _Count CFileFilter* slots from _First. With _Count 4, slots 0
    /// through 3 are set.
    /// </summary>
    internal static unsafe void FillNRandomAccess(Crafty.Configuration.GameInfo.CFileFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CFileFilter** _Val, std.random_access_iterator_tag iteratorTag, std._Range_checked_iterator_tag checkedTag)
    {
        Crafty.Configuration.GameInfo.CFileFilter** cursor;
        uint remaining = _Count;
        cursor = _First;
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Returns the caller's category pointer unchanged for a CRootAndFileFilter** iterator.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* category, Crafty.Configuration.GameInfo.CRootAndFileFilter*** iterator)
    {
        return category;
    }
    /// <summary>
    /// Fills _Count CRootAndFileFilter* slots from _First with the pointer in *_Val. A zero count
    /// writes nothing.
    /// </summary>
    internal static unsafe void FillNRandomAccess(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Val, std.random_access_iterator_tag iteratorTag, std._Range_checked_iterator_tag checkedTag)
    {
        Crafty.Configuration.GameInfo.CRootAndFileFilter** cursor;
        uint remaining = _Count;
        cursor = _First;
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Returns category as passed, whatever the CString** iterator points at.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* category, Crafty.Types.CString*** iterator)
    {
        return category;
    }
    /// <summary>
    /// Fills _Count CString* slots from _First with the pointer read from *_Val on each pass.
    /// </summary>
    internal static unsafe void FillNRandomAccess(Crafty.Types.CString** _First, uint _Count, Crafty.Types.CString** _Val, std.random_access_iterator_tag iteratorTag, std._Range_checked_iterator_tag checkedTag)
    {
        Crafty.Types.CString** cursor;
        uint remaining = _Count;
        cursor = _First;
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Returns the supplied category pointer; the CEntityModel** iterator argument is not
    /// dereferenced.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* category, Crafty.Configuration.GameInfo.CEntityModel*** iterator)
    {
        return category;
    }
    /// <summary>
    /// Fills _Count CEntityModel* slots from _First with *_Val. The loop ends once remaining counts
    /// down to 0.
    /// </summary>
    internal static unsafe void FillNRandomAccess(Crafty.Configuration.GameInfo.CEntityModel** _First, uint _Count, Crafty.Configuration.GameInfo.CEntityModel** _Val, std.random_access_iterator_tag iteratorTag, std._Range_checked_iterator_tag checkedTag)
    {
        Crafty.Configuration.GameInfo.CEntityModel** cursor;
        uint remaining = _Count;
        cursor = _First;
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Echoes back the category pointer for a CGame** iterator.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* category, Crafty.Configuration.GameInfo.CGame*** iterator)
    {
        return category;
    }
    /// <summary>
    /// Fills _Count CGame* slots from _First with the pointer held in *_Val, advancing one slot per
    /// pass.
    /// </summary>
    internal static unsafe void FillNRandomAccess(Crafty.Configuration.GameInfo.CGame** _First, uint _Count, Crafty.Configuration.GameInfo.CGame** _Val, std.random_access_iterator_tag iteratorTag, std._Range_checked_iterator_tag checkedTag)
    {
        Crafty.Configuration.GameInfo.CGame** cursor;
        uint remaining = _Count;
        cursor = _First;
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Returns category unchanged for a CModification** iterator.
    /// </summary>
    internal static unsafe std.random_access_iterator_tag* IteratorCategory(std.random_access_iterator_tag* category, Crafty.Configuration.GameInfo.CModification*** iterator)
    {
        return category;
    }
    /// <summary>
    /// Fills _Count CModification* slots from _First with *_Val. An empty count leaves the slots
    /// untouched.
    /// </summary>
    internal static unsafe void FillNRandomAccess(Crafty.Configuration.GameInfo.CModification** _First, uint _Count, Crafty.Configuration.GameInfo.CModification** _Val, std.random_access_iterator_tag iteratorTag, std._Range_checked_iterator_tag checkedTag)
    {
        Crafty.Configuration.GameInfo.CModification** cursor;
        uint remaining = _Count;
        cursor = _First;
        if (0u < _Count)
        {
            do
            {
                *cursor = *_Val;
                remaining = remaining - 1u;
                cursor = cursor + 1;
            }
            while (remaining > 0u);
        }
    }
    /// <summary>
    /// Copies the CRootFilter* range to _Dest with memmove_s and returns _Dest advanced by count ×
    /// 4 bytes, without the tag parameters that UninitializedMove takes.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootFilter** UninitializedCopy(Crafty.Configuration.GameInfo.CRootFilter** _First, Crafty.Configuration.GameInfo.CRootFilter** _Last, Crafty.Configuration.GameInfo.CRootFilter** _Dest, std.xl* _Al)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        // For 6 pointers, byteCount is 24.
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CRootFilter** end = (Crafty.Configuration.GameInfo.CRootFilter**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies CFileFilter* pointers from [_First, _Last) to _Dest and returns the end of the
    /// written block. An empty range returns _Dest.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CFileFilter** UninitializedCopy(Crafty.Configuration.GameInfo.CFileFilter** _First, Crafty.Configuration.GameInfo.CFileFilter** _Last, Crafty.Configuration.GameInfo.CFileFilter** _Dest, std.xn* _Al)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CFileFilter** end = (Crafty.Configuration.GameInfo.CFileFilter**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies CRootAndFileFilter* pointers to _Dest as a single byte move and returns one past the
    /// last copied slot.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter** UninitializedCopy(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Last, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Dest, std.xp* _Al)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CRootAndFileFilter** end = (Crafty.Configuration.GameInfo.CRootAndFileFilter**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies CString* pointers to _Dest; the strings themselves are shared rather than duplicated,
    /// since only pointer values are moved.
    /// </summary>
    internal static unsafe Crafty.Types.CString** UninitializedCopy(Crafty.Types.CString** _First, Crafty.Types.CString** _Last, Crafty.Types.CString** _Dest, std.xr* _Al)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Types.CString** end = (Crafty.Types.CString**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies the CEntityModel* range to _Dest and returns _Dest + count × 4 bytes.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CEntityModel** UninitializedCopy(Crafty.Configuration.GameInfo.CEntityModel** _First, Crafty.Configuration.GameInfo.CEntityModel** _Last, Crafty.Configuration.GameInfo.CEntityModel** _Dest, std.xt* _Al)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CEntityModel** end = (Crafty.Configuration.GameInfo.CEntityModel**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies CGame* pointers from [_First, _Last) to _Dest and returns the end of the copied
    /// block.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CGame** UninitializedCopy(Crafty.Configuration.GameInfo.CGame** _First, Crafty.Configuration.GameInfo.CGame** _Last, Crafty.Configuration.GameInfo.CGame** _Dest, std.zn* _Al)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CGame** end = (Crafty.Configuration.GameInfo.CGame**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies CModification* pointers to _Dest with memmove_s. It returns the next free slot after
    /// the copy.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CModification** UninitializedCopy(Crafty.Configuration.GameInfo.CModification** _First, Crafty.Configuration.GameInfo.CModification** _Last, Crafty.Configuration.GameInfo.CModification** _Dest, std.zp* _Al)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CModification** end = (Crafty.Configuration.GameInfo.CModification**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Same fill as FillN, but it advances _First and decrements _Count directly instead of working
    /// on local copies. Since both are value parameters, the caller's variables are unaffected.
    /// </summary>
    internal static unsafe void FillNRangeChecked(Crafty.Configuration.GameInfo.CRootFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CRootFilter** _Val, std._Range_checked_iterator_tag checkedTag)
    {
        // The zero check keeps the do-while from writing through _First when _Count is 0.
        if (0u < _Count)
        {
            do
            {
                *_First = *_Val;
                _Count = _Count - 1u;
                _First = _First + 1;
            }
            while (_Count > 0u);
        }
    }
    /// <summary>
    /// Writes *_Val into _Count CFileFilter* slots from _First, stepping the parameters themselves.
    /// </summary>
    internal static unsafe void FillNRangeChecked(Crafty.Configuration.GameInfo.CFileFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CFileFilter** _Val, std._Range_checked_iterator_tag checkedTag)
    {
        if (0u < _Count)
        {
            do
            {
                *_First = *_Val;
                _Count = _Count - 1u;
                _First = _First + 1;
            }
            while (_Count > 0u);
        }
    }
    /// <summary>
    /// Writes *_Val into _Count CRootAndFileFilter* slots from _First, counting the parameter
    /// _Count down to 0.
    /// </summary>
    internal static unsafe void FillNRangeChecked(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, uint _Count, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Val, std._Range_checked_iterator_tag checkedTag)
    {
        if (0u < _Count)
        {
            do
            {
                *_First = *_Val;
                _Count = _Count - 1u;
                _First = _First + 1;
            }
            while (_Count > 0u);
        }
    }
    /// <summary>
    /// Writes the pointer in *_Val into _Count CString* slots from _First.
    /// </summary>
    internal static unsafe void FillNRangeChecked(Crafty.Types.CString** _First, uint _Count, Crafty.Types.CString** _Val, std._Range_checked_iterator_tag checkedTag)
    {
        if (0u < _Count)
        {
            do
            {
                *_First = *_Val;
                _Count = _Count - 1u;
                _First = _First + 1;
            }
            while (_Count > 0u);
        }
    }
    /// <summary>
    /// Writes *_Val into _Count CEntityModel* slots; a count of 1 sets only _First[0].
    /// </summary>
    internal static unsafe void FillNRangeChecked(Crafty.Configuration.GameInfo.CEntityModel** _First, uint _Count, Crafty.Configuration.GameInfo.CEntityModel** _Val, std._Range_checked_iterator_tag checkedTag)
    {
        if (0u < _Count)
        {
            do
            {
                *_First = *_Val;
                _Count = _Count - 1u;
                _First = _First + 1;
            }
            while (_Count > 0u);
        }
    }
    /// <summary>
    /// Writes *_Val into _Count CGame* slots starting at _First.
    /// </summary>
    internal static unsafe void FillNRangeChecked(Crafty.Configuration.GameInfo.CGame** _First, uint _Count, Crafty.Configuration.GameInfo.CGame** _Val, std._Range_checked_iterator_tag checkedTag)
    {
        if (0u < _Count)
        {
            do
            {
                *_First = *_Val;
                _Count = _Count - 1u;
                _First = _First + 1;
            }
            while (_Count > 0u);
        }
    }
    /// <summary>
    /// Writes *_Val into _Count CModification* slots starting at _First.
    /// </summary>
    internal static unsafe void FillNRangeChecked(Crafty.Configuration.GameInfo.CModification** _First, uint _Count, Crafty.Configuration.GameInfo.CModification** _Val, std._Range_checked_iterator_tag checkedTag)
    {
        if (0u < _Count)
        {
            do
            {
                *_First = *_Val;
                _Count = _Count - 1u;
                _First = _First + 1;
            }
            while (_Count > 0u);
        }
    }
    /// <summary>
    /// Copies the CRootFilter* range to _Dest with memmove_s and returns _Dest + count × 4 bytes.
    /// The allocator and tag arguments do not affect the copy.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootFilter** UninitializedCopyScalar(Crafty.Configuration.GameInfo.CRootFilter** _First, Crafty.Configuration.GameInfo.CRootFilter** _Last, Crafty.Configuration.GameInfo.CRootFilter** _Dest, std.xl* allocator, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CRootFilter** end = (Crafty.Configuration.GameInfo.CRootFilter**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies CFileFilter* values from [_First, _Last) to _Dest and returns the end of the written
    /// block.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CFileFilter** UninitializedCopyScalar(Crafty.Configuration.GameInfo.CFileFilter** _First, Crafty.Configuration.GameInfo.CFileFilter** _Last, Crafty.Configuration.GameInfo.CFileFilter** _Dest, std.xn* allocator, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CFileFilter** end = (Crafty.Configuration.GameInfo.CFileFilter**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies CRootAndFileFilter* values to _Dest in one memmove_s call and returns one past the
    /// last slot.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CRootAndFileFilter** UninitializedCopyScalar(Crafty.Configuration.GameInfo.CRootAndFileFilter** _First, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Last, Crafty.Configuration.GameInfo.CRootAndFileFilter** _Dest, std.xp* allocator, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CRootAndFileFilter** end = (Crafty.Configuration.GameInfo.CRootAndFileFilter**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies CString* pointer values to _Dest and returns the slot after the last one written.
    /// </summary>
    internal static unsafe Crafty.Types.CString** UninitializedCopyScalar(Crafty.Types.CString** _First, Crafty.Types.CString** _Last, Crafty.Types.CString** _Dest, std.xr* allocator, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Types.CString** end = (Crafty.Types.CString**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies the CEntityModel* range to _Dest; an empty range makes no call and returns _Dest.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CEntityModel** UninitializedCopyScalar(Crafty.Configuration.GameInfo.CEntityModel** _First, Crafty.Configuration.GameInfo.CEntityModel** _Last, Crafty.Configuration.GameInfo.CEntityModel** _Dest, std.xt* allocator, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CEntityModel** end = (Crafty.Configuration.GameInfo.CEntityModel**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
    /// <summary>
    /// Copies CGame* values to _Dest with memmove_s. For 2 pointers it returns _Dest + 8 bytes.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CGame** UninitializedCopyScalar(Crafty.Configuration.GameInfo.CGame** _First, Crafty.Configuration.GameInfo.CGame** _Last, Crafty.Configuration.GameInfo.CGame** _Dest, std.zn* allocator, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint count = (uint)(_Last - _First);
        byteCount = (int)count * 4;
        Crafty.Configuration.GameInfo.CGame** end = (Crafty.Configuration.GameInfo.CGame**)((byte*)_Dest + byteCount);
        if (count > 0u)
        {
            memmove_s(_Dest, (uint)byteCount, _First, (uint)byteCount);
        }
        return end;
    }
}

/*
 * Provides pointer-level helpers for contiguous arrays whose slots hold CVBSPEntityPair and
 * CVBSPEntity pointers, with the byte arithmetic treating each slot as 4 bytes. An iterator here
 * is a record with a container pointer at offset 0 and an element pointer at offset 4; the
 * container record keeps its begin pointer at offset 4 and its end pointer at offset 8. The
 * constructors check an element pointer against that begin and end before binding it, and the
 * difference methods require both iterators to name the same nonzero container. The copy helpers
 * turn a pointer distance into a byte count, move the block with memmove_s and return the far edge
 * of the written range so callers can chain further writes. The fill helpers store one pointer
 * value into a run of slots, and many overloads differ only in tag arguments that are never read.
 */
using std;
using Crafty.Objects;

internal partial class Module1
{
    /// <summary>
    /// Returns the object pointer unchanged; the _Al argument is not read, so nothing is
    /// initialised here.
    /// </summary>
    internal unsafe static bzz* nls(bzz* @this, bzu* _Al)
    {
        return @this;
    }

    /// <summary>
    /// Returns how many slots separate two pair iterators, reading the element pointer stored at
    /// offset 4 of each.
    /// </summary>
    internal unsafe static int nlb(ami* @this, aqb* _Right)
    {
        var container = *(uint*)@this;
        // A zero container word means the iterator is not bound to any array, and iterators bound
        // to different containers have no meaningful distance, so both cases go to the
        // invalid-parameter handler.
        if (container == 0 || container != *(uint*)_Right)
        {
            Module1._invalid_parameter_noinfo();
        }

        // Subtraction binds tighter than the shift, so the byte difference is divided by 4:
        // pointers 0x1010 and 0x1000 give 16 bytes and a result of 4. The shift is arithmetic, so
        // a left operand before the right one gives a negative count, for example -16 becomes -4.
        return *(int*)((byte*)@this + 4) - *(int*)((byte*)_Right + 4) >> 2;
    }

    /// <summary>
    /// Binds a pair iterator to _Pvector at position _Ptr, writing the container pointer at offset
    /// 0 and the element pointer at offset 4.
    /// </summary>
    internal unsafe static aqb* nlv(aqb* @this, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Ptr, _Container_base* _Pvector)
    {
        *(_Container_base**)@this = null;
        // _Ptr must lie between the container's begin pointer at offset 4 and its end pointer at
        // offset 8, both inclusive, so a one-past-the-last position is accepted; a null container
        // also goes to the handler.
        if (_Pvector == null || *(Crafty.Objects.CVBSPObject.CVBSPEntityPair***)((byte*)_Pvector + 4) > _Ptr || !(_Ptr <= *(Crafty.Objects.CVBSPObject.CVBSPEntityPair***)((byte*)_Pvector + 8)))
        {
            Module1._invalid_parameter_noinfo();
        }

        *(_Container_base**)@this = _Pvector;
        *(Crafty.Objects.CVBSPObject.CVBSPEntityPair***)((byte*)@this + 4) = _Ptr;
        // The iterator record itself is returned, so a call can be used directly as an argument.
        return @this;
    }

    /// <summary>
    /// Same slot-count difference as nlb, taking the byv and cab iterator records; both must share
    /// one nonzero container word.
    /// </summary>
    internal unsafe static int nlh(byv* @this, cab* _Right)
    {
        var container = *(uint*)@this;
        if (container == 0 || container != *(uint*)_Right)
        {
            Module1._invalid_parameter_noinfo();
        }

        return *(int*)((byte*)@this + 4) - *(int*)((byte*)_Right + 4) >> 2;
    }

    /// <summary>
    /// Same bounds-checked binding as nlv, for iterators over CVBSPEntity slots.
    /// </summary>
    internal unsafe static cab* nlz(cab* @this, Crafty.Objects.CVBSPObject.CVBSPEntity** _Ptr, _Container_base* _Pvector)
    {
        *(_Container_base**)@this = null;
        if (_Pvector == null || *(Crafty.Objects.CVBSPObject.CVBSPEntity***)((byte*)_Pvector + 4) > _Ptr || !(_Ptr <= *(Crafty.Objects.CVBSPObject.CVBSPEntity***)((byte*)_Pvector + 8)))
        {
            Module1._invalid_parameter_noinfo();
        }

        *(_Container_base**)@this = _Pvector;
        *(Crafty.Objects.CVBSPObject.CVBSPEntity***)((byte*)@this + 4) = _Ptr;
        return @this;
    }

    /// <summary>
    /// Clears only the container pointer at offset 0, leaving the iterator unbound; the element
    /// pointer at offset 4 is left as it was.
    /// </summary>
    internal unsafe static arp* nmb(arp* @this)
    {
        *(_Container_base**)@this = null;
        return @this;
    }

    /// <summary>
    /// Unbinds a cag iterator by nulling its container pointer, matching nmb.
    /// </summary>
    internal unsafe static cag* nmc(cag* @this)
    {
        *(_Container_base**)@this = null;
        return @this;
    }

    /// <summary>
    /// Returns a fixed slot limit: 1073741823 times 4 is 4294967292, the largest multiple of 4 that
    /// fits in a uint, so that many 4-byte slots still has a byte size expressible in 32 bits.
    /// </summary>
    internal unsafe static uint nmd(byw* @this)
    {
        return 1073741823u;
    }

    /// <summary>
    /// Copies the pointer held in *_Val into the slot at _Ptr; the _Al argument is not read.
    /// </summary>
    internal unsafe static void nme(bzu* _Al, Crafty.Objects.CIDSTObject** _Ptr, Crafty.Objects.CIDSTObject** _Val)
    {
        // A null destination is skipped silently, so a caller passing no slot gets no write and no
        // error.
        if (_Ptr != null)
        {
            *_Ptr = *_Val;
        }
    }

    /// <summary>
    /// Slot distance between two aqb iterators, with the same same-container check and divide-by-4
    /// as nlb.
    /// </summary>
    internal unsafe static int nle(aqb* @this, aqb* _Right)
    {
        var container = *(uint*)@this;
        if (container == 0 || container != *(uint*)_Right)
        {
            Module1._invalid_parameter_noinfo();
        }

        return *(int*)((byte*)@this + 4) - *(int*)((byte*)_Right + 4) >> 2;
    }

    /// <summary>
    /// Slot distance between two cab iterators, computed exactly as in nlh.
    /// </summary>
    internal unsafe static int nlk(cab* @this, cab* _Right)
    {
        var container = *(uint*)@this;
        if (container == 0 || container != *(uint*)_Right)
        {
            Module1._invalid_parameter_noinfo();
        }

        return *(int*)((byte*)@this + 4) - *(int*)((byte*)_Right + 4) >> 2;
    }

    /// <summary>
    /// Returns the same 1073741823 slot limit as nmd.
    /// </summary>
    internal unsafe static uint nmj(bzu* @this)
    {
        return 1073741823u;
    }

    /// <summary>
    /// Copies the pair slots in [_First, _Last) forward to _Dest and returns the slot just past the
    /// last one written.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** nmk(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Dest)
    {
        int byteCount;
        // The byte distance is shifted down to a slot count, so any remainder below 4 bytes is
        // dropped: 22 bytes gives 5 slots and 20 bytes copied.
        int count = (int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = 4 * count;
        // The returned end depends only on _Dest and the count, so it is computed before the copy.
        byte* end = (byte*)_Dest + byteCount;
        // For an empty range no copy is made and _Dest itself is returned.
        if (count > 0)
        {
            // memmove_s copies as if through a temporary buffer, so overlapping source and
            // destination ranges inside one array still end up with the source contents.
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntityPair**)(end);
    }

    /// <summary>
    /// Forward copy of CVBSPEntity slots, identical to nmk; three slots move 12 bytes and the
    /// result is _Dest advanced by 12 bytes.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** nml(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Dest)
    {
        int byteCount;
        int count = (int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = 4 * count;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntity**)(end);
    }

    /// <summary>
    /// Takes a range and an allocator but does nothing, so the pointer slots in the range are left
    /// untouched.
    /// </summary>
    internal unsafe static void nmm(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, aoy* _Al)
    {
    }

    /// <summary>
    /// Writes the pointer held in *_Val into _Count consecutive pair slots starting at _First.
    /// </summary>
    internal unsafe static void nmn(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, uint _Count, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Val, aoy* _Al)
    {
        Crafty.Objects.CVBSPObject.CVBSPEntityPair** current;
        uint remaining = _Count;
        current = _First;
        // The guard keeps a zero count from entering the do-while, which would otherwise write one
        // slot before checking.
        if (0 < _Count)
        {
            do
            {
                *current = *_Val;
                --remaining;
                ++current;
            } while (remaining > 0);
        }
    }

    /// <summary>
    /// No-op over CVBSPEntity slots, like nmm.
    /// </summary>
    internal unsafe static void nmp(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, bzs* _Al)
    {
    }

    /// <summary>
    /// Count-driven fill of CVBSPEntity slots; with _Count 3, slots _First, _First+1 and _First+2
    /// receive *_Val and the loop stops when remaining reaches 0.
    /// </summary>
    internal unsafe static void nmq(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, uint _Count, Crafty.Objects.CVBSPObject.CVBSPEntity** _Val, bzs* _Al)
    {
        Crafty.Objects.CVBSPObject.CVBSPEntity** current;
        uint remaining = _Count;
        current = _First;
        if (0 < _Count)
        {
            do
            {
                *current = *_Val;
                --remaining;
                ++current;
            } while (remaining > 0);
        }
    }

    /// <summary>
    /// Returns the object pointer unchanged, ignoring _Al.
    /// </summary>
    internal unsafe static cae* nms(cae* @this, bzu* _Al)
    {
        return @this;
    }

    /// <summary>
    /// Accepts a node pointer and does nothing with it.
    /// </summary>
    internal unsafe static void nmu(bzz._Node* _Ptr)
    {
    }

    /// <summary>
    /// Stores the node pointer held in *_Val into *_Ptr, skipping the write when _Ptr is null, as
    /// nme does for CIDSTObject slots.
    /// </summary>
    internal unsafe static void nmv(bzz._Node** _Ptr, bzz._Node** _Val)
    {
        if (_Ptr != null)
        {
            *_Ptr = *_Val;
        }
    }

    /// <summary>
    /// Does nothing with the node slot it receives.
    /// </summary>
    internal unsafe static void nmw(bzz._Node** _Ptr)
    {
    }

    /// <summary>
    /// Forward copy of pair slots from [_First, _Last) to _Ptr, returning the end of the written
    /// range; the aok object is not read.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** nmx(aok* @this, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Ptr)
    {
        int byteCount;
        // The slot count passes through int before becoming uint, then is multiplied back by 4 to
        // get the byte count handed to memmove_s.
        uint count = (uint)(int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = (int)(count) * 4;
        byte* end = (byte*)_Ptr + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Ptr), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntityPair**)(end);
    }

    /// <summary>
    /// Fills every pair slot from _First up to but not including _Last with *_Val.
    /// </summary>
    internal unsafe static void nmy(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Val)
    {
        Crafty.Objects.CVBSPObject.CVBSPEntityPair** current;
        current = _First;
        // An empty range, where _First equals _Last, writes nothing; otherwise the loop steps one
        // slot at a time until it lands exactly on _Last, so _Last must be reachable that way.
        if (_First != _Last)
        {
            do
            {
                *current = *_Val;
                current += 1;
            } while (current != _Last);
        }
    }

    /// <summary>
    /// Copies [_First, _Last) so that the copied block ends at _Dest, and returns where the block
    /// begins.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** nmz(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Dest)
    {
        int byteCount;
        Crafty.Objects.CVBSPObject.CVBSPEntityPair** start;
        int count = (int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = 4 * count;
        // The start is found by stepping back from _Dest by the byte count: two slots with _Dest
        // at 0x2008 give a start of 0x2000.
        start = (Crafty.Objects.CVBSPObject.CVBSPEntityPair**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            // With memmove_s, shifting a block toward higher addresses inside the same array keeps
            // the source contents intact even though source and destination overlap.
            Module1.memmove_s((void*)(start), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        // The caller gets the new front of the copied block, which can serve as the _Dest of a
        // further backward copy.
        return start;
    }

    /// <summary>
    /// Forward copy of CVBSPEntity slots to _Ptr, matching nmx; the bzr object is not read.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** nna(bzr* @this, Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Ptr)
    {
        int byteCount;
        uint count = (uint)(int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = (int)(count) * 4;
        byte* end = (byte*)_Ptr + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Ptr), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntity**)(end);
    }

    /// <summary>
    /// Range fill of CVBSPEntity slots over [_First, _Last), matching nmy.
    /// </summary>
    internal unsafe static void nnb(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Val)
    {
        Crafty.Objects.CVBSPObject.CVBSPEntity** current;
        current = _First;
        if (_First != _Last)
        {
            do
            {
                *current = *_Val;
                current += 1;
            } while (current != _Last);
        }
    }

    /// <summary>
    /// Backward copy of CVBSPEntity slots ending at _Dest, returning the new block start, as nmz
    /// does for pairs.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** nnc(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Dest)
    {
        int byteCount;
        Crafty.Objects.CVBSPObject.CVBSPEntity** start;
        int count = (int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = 4 * count;
        start = (Crafty.Objects.CVBSPObject.CVBSPEntity**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            Module1.memmove_s((void*)(start), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return start;
    }

    /// <summary>
    /// Returns the cad object pointer unchanged; _Al is ignored.
    /// </summary>
    internal unsafe static cad* nnd(cad* @this, bzu* _Al)
    {
        return @this;
    }

    /// <summary>
    /// Writes *_Val into *_Ptr when _Ptr is not null; same behaviour as nme without the allocator
    /// argument.
    /// </summary>
    internal unsafe static void nne(Crafty.Objects.CIDSTObject** _Ptr, Crafty.Objects.CIDSTObject** _Val)
    {
        if (_Ptr != null)
        {
            *_Ptr = *_Val;
        }
    }

    /// <summary>
    /// Reads the raw element pointer out of the iterator location passed in.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** nnf(Crafty.Objects.CVBSPObject.CVBSPEntityPair*** _It)
    {
        return *_It;
    }

    /// <summary>
    /// Returns the tag pointer it was given; neither iterator argument is read.
    /// </summary>
    internal unsafe static random_access_iterator_tag* nng(random_access_iterator_tag* @this, Crafty.Objects.CVBSPObject.CVBSPEntityPair*** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair*** _Dest)
    {
        return @this;
    }

    /// <summary>
    /// Returns a default tag value; the two iterator arguments are not read.
    /// </summary>
    internal unsafe static _Scalar_ptr_iterator_tag nnh(Crafty.Objects.CVBSPObject.CVBSPEntityPair*** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair*** _Dest)
    {
        _Scalar_ptr_iterator_tag _S_ptr_iter_tag = default(_Scalar_ptr_iterator_tag);
        return _S_ptr_iter_tag;
    }

    /// <summary>
    /// Forward pair-slot copy with three tag arguments that are never read, so it produces the same
    /// result as nmk for the same range and destination.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** nni(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Dest, random_access_iterator_tag _First_cat_ignored, _Scalar_ptr_iterator_tag _Dest_base_cat, _Range_checked_iterator_tag _Range_cat)
    {
        int byteCount;
        int count = (int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = 4 * count;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntityPair**)(end);
    }

    /// <summary>
    /// Dereferences the iterator location to yield the raw CVBSPEntity slot pointer.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** nnj(Crafty.Objects.CVBSPObject.CVBSPEntity*** _It)
    {
        return *_It;
    }

    /// <summary>
    /// Returns the tag pointer unchanged, as nng does.
    /// </summary>
    internal unsafe static random_access_iterator_tag* nnk(random_access_iterator_tag* @this, Crafty.Objects.CVBSPObject.CVBSPEntity*** _First, Crafty.Objects.CVBSPObject.CVBSPEntity*** _Dest)
    {
        return @this;
    }

    /// <summary>
    /// Returns a default tag value without reading its arguments.
    /// </summary>
    internal unsafe static _Scalar_ptr_iterator_tag nnl(Crafty.Objects.CVBSPObject.CVBSPEntity*** _First, Crafty.Objects.CVBSPObject.CVBSPEntity*** _Dest)
    {
        _Scalar_ptr_iterator_tag _S_ptr_iter_tag = default(_Scalar_ptr_iterator_tag);
        return _S_ptr_iter_tag;
    }

    /// <summary>
    /// Forward CVBSPEntity copy; the tag arguments do not change its behaviour, which matches nml.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** nnm(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Dest, random_access_iterator_tag _First_cat_ignored, _Scalar_ptr_iterator_tag _Dest_base_cat, _Range_checked_iterator_tag _Range_cat)
    {
        int byteCount;
        int count = (int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = 4 * count;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntity**)(end);
    }

    /// <summary>
    /// Overload with an extra tag that still does nothing to the range.
    /// </summary>
    internal unsafe static void nmm(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, aoy* _Al, _Scalar_ptr_iterator_tag _Ptr_cat)
    {
    }

    /// <summary>
    /// Count fill of pair slots; the allocator and tag arguments are not read, so a zero count
    /// writes nothing and N writes N slots.
    /// </summary>
    internal unsafe static void nnn(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, uint _Count, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Val, aoy* _Al, _Scalar_ptr_iterator_tag _Ptr_cat, _Range_checked_iterator_tag _Range_cat)
    {
        Crafty.Objects.CVBSPObject.CVBSPEntityPair** current;
        uint remaining = _Count;
        current = _First;
        if (0 < _Count)
        {
            do
            {
                *current = *_Val;
                --remaining;
                ++current;
            } while (remaining > 0);
        }
    }

    /// <summary>
    /// Empty overload for CVBSPEntity ranges.
    /// </summary>
    internal unsafe static void nmp(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, bzs* _Al, _Scalar_ptr_iterator_tag _Ptr_cat)
    {
    }

    /// <summary>
    /// Count fill of CVBSPEntity slots, equal in effect to nmq.
    /// </summary>
    internal unsafe static void nno(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, uint _Count, Crafty.Objects.CVBSPObject.CVBSPEntity** _Val, bzs* _Al, _Scalar_ptr_iterator_tag _Ptr_cat, _Range_checked_iterator_tag _Range_cat)
    {
        Crafty.Objects.CVBSPObject.CVBSPEntity** current;
        uint remaining = _Count;
        current = _First;
        if (0 < _Count)
        {
            do
            {
                *current = *_Val;
                --remaining;
                ++current;
            } while (remaining > 0);
        }
    }

    /// <summary>
    /// Forward copy of pair slots returning the end of the written block; _Al is not read.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** nnp(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Dest, aoy* _Al)
    {
        int byteCount;
        uint count = (uint)(int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = (int)(count) * 4;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntityPair**)(end);
    }

    /// <summary>
    /// Range fill that advances the _First parameter itself instead of a separate cursor; the
    /// caller's pointer is unaffected because it is passed by value.
    /// </summary>
    internal unsafe static void nnq(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Val)
    {
        if (_First != _Last)
        {
            do
            {
                *_First = *_Val;
                _First += 1;
            } while (_First != _Last);
        }
    }

    /// <summary>
    /// Returns a default move tag; _Dest is not read.
    /// </summary>
    internal unsafe static _Undefined_move_tag nnr(Crafty.Objects.CVBSPObject.CVBSPEntityPair*** _Dest)
    {
        _Undefined_move_tag _U_tag = default(_Undefined_move_tag);
        return _U_tag;
    }

    /// <summary>
    /// Backward pair copy ending at _Dest, returning the block start; the tag arguments are never
    /// read.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** nns(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Dest, random_access_iterator_tag _First_dest_cat, _Undefined_move_tag _Overlap, _Range_checked_iterator_tag _Range_cat)
    {
        int byteCount;
        Crafty.Objects.CVBSPObject.CVBSPEntityPair** start;
        int count = (int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = 4 * count;
        start = (Crafty.Objects.CVBSPObject.CVBSPEntityPair**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            Module1.memmove_s((void*)(start), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return start;
    }

    /// <summary>
    /// Forward CVBSPEntity copy returning the end of the written block; _Al is not read.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** nnt(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Dest, bzs* _Al)
    {
        int byteCount;
        uint count = (uint)(int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = (int)(count) * 4;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntity**)(end);
    }

    /// <summary>
    /// Range fill of CVBSPEntity slots that advances _First directly, like nnq.
    /// </summary>
    internal unsafe static void nnu(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Val)
    {
        if (_First != _Last)
        {
            do
            {
                *_First = *_Val;
                _First += 1;
            } while (_First != _Last);
        }
    }

    /// <summary>
    /// Returns a default move tag without reading _Dest.
    /// </summary>
    internal unsafe static _Undefined_move_tag nnv(Crafty.Objects.CVBSPObject.CVBSPEntity*** _Dest)
    {
        _Undefined_move_tag _U_tag = default(_Undefined_move_tag);
        return _U_tag;
    }

    /// <summary>
    /// Backward CVBSPEntity copy, equal in effect to nnc.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** nnw(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Dest, random_access_iterator_tag _First_dest_cat, _Undefined_move_tag _Overlap, _Range_checked_iterator_tag _Range_cat)
    {
        int byteCount;
        Crafty.Objects.CVBSPObject.CVBSPEntity** start;
        int count = (int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = 4 * count;
        start = (Crafty.Objects.CVBSPObject.CVBSPEntity**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            Module1.memmove_s((void*)(start), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return start;
    }

    /// <summary>
    /// Overload of nnf that also takes a tag it never reads; it returns the stored element pointer.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** nnf(Crafty.Objects.CVBSPObject.CVBSPEntityPair*** _It, _Unchanged_checked_iterator_base_type_tag _Base_tag)
    {
        return *_It;
    }

    /// <summary>
    /// Overload of nnj with an unread tag; it returns the stored element pointer.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** nnj(Crafty.Objects.CVBSPObject.CVBSPEntity*** _It, _Unchanged_checked_iterator_base_type_tag _Base_tag)
    {
        return *_It;
    }

    /// <summary>
    /// Count fill of pair slots with no extra arguments; a zero count leaves every slot untouched.
    /// </summary>
    internal unsafe static void nnx(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, uint _Count, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Val)
    {
        Crafty.Objects.CVBSPObject.CVBSPEntityPair** current;
        uint remaining = _Count;
        current = _First;
        if (0 < _Count)
        {
            do
            {
                *current = *_Val;
                --remaining;
                ++current;
            } while (remaining > 0);
        }
    }

    /// <summary>
    /// Count fill of CVBSPEntity slots, matching nnx.
    /// </summary>
    internal unsafe static void nny(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, uint _Count, Crafty.Objects.CVBSPObject.CVBSPEntity** _Val)
    {
        Crafty.Objects.CVBSPObject.CVBSPEntity** current;
        uint remaining = _Count;
        current = _First;
        if (0 < _Count)
        {
            do
            {
                *current = *_Val;
                --remaining;
                ++current;
            } while (remaining > 0);
        }
    }

    /// <summary>
    /// Forward pair copy; the allocator and tags are not read and the end of the written block is
    /// returned.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** nnz(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Dest, aoy* _Al, _Undefined_move_tag _Overlap, _Range_checked_iterator_tag _Range_cat)
    {
        int byteCount;
        uint count = (uint)(int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = (int)(count) * 4;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntityPair**)(end);
    }

    /// <summary>
    /// Backward pair copy ending at _Dest; the tag named _Overlap is not consulted, because
    /// memmove_s already handles overlap.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** noa(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Dest, random_access_iterator_tag _First_dest_cat, _Scalar_ptr_iterator_tag _Overlap, _Range_checked_iterator_tag _Range_cat)
    {
        int byteCount;
        Crafty.Objects.CVBSPObject.CVBSPEntityPair** start;
        int count = (int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = 4 * count;
        start = (Crafty.Objects.CVBSPObject.CVBSPEntityPair**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            Module1.memmove_s((void*)(start), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return start;
    }

    /// <summary>
    /// Forward CVBSPEntity copy returning the end of the written block; extra arguments are unused.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** nob(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Dest, bzs* _Al, _Undefined_move_tag _Overlap, _Range_checked_iterator_tag _Range_cat)
    {
        int byteCount;
        uint count = (uint)(int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = (int)(count) * 4;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntity**)(end);
    }

    /// <summary>
    /// Backward CVBSPEntity copy returning the block start, with unread tags.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** noc(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Dest, random_access_iterator_tag _First_dest_cat, _Scalar_ptr_iterator_tag _Overlap, _Range_checked_iterator_tag _Range_cat)
    {
        int byteCount;
        Crafty.Objects.CVBSPObject.CVBSPEntity** start;
        int count = (int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = 4 * count;
        start = (Crafty.Objects.CVBSPObject.CVBSPEntity**)((byte*)_Dest - byteCount);
        if (count > 0)
        {
            Module1.memmove_s((void*)(start), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return start;
    }

    /// <summary>
    /// Returns the tag pointer unchanged; the iterator argument is not read.
    /// </summary>
    internal unsafe static random_access_iterator_tag* nod(random_access_iterator_tag* @this, Crafty.Objects.CVBSPObject.CVBSPEntityPair*** _It)
    {
        return @this;
    }

    /// <summary>
    /// Count fill of pair slots; the category and range tags do not affect which slots are written.
    /// </summary>
    internal unsafe static void noe(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, uint _Count, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Val, random_access_iterator_tag _First_cat, _Range_checked_iterator_tag _Range_cat)
    {
        Crafty.Objects.CVBSPObject.CVBSPEntityPair** current;
        uint remaining = _Count;
        current = _First;
        if (0 < _Count)
        {
            do
            {
                *current = *_Val;
                --remaining;
                ++current;
            } while (remaining > 0);
        }
    }

    /// <summary>
    /// Returns the tag pointer unchanged, as nod does.
    /// </summary>
    internal unsafe static random_access_iterator_tag* nof(random_access_iterator_tag* @this, Crafty.Objects.CVBSPObject.CVBSPEntity*** _It)
    {
        return @this;
    }

    /// <summary>
    /// Count fill of CVBSPEntity slots with unread tags.
    /// </summary>
    internal unsafe static void nog(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, uint _Count, Crafty.Objects.CVBSPObject.CVBSPEntity** _Val, random_access_iterator_tag _First_cat, _Range_checked_iterator_tag _Range_cat)
    {
        Crafty.Objects.CVBSPObject.CVBSPEntity** current;
        uint remaining = _Count;
        current = _First;
        if (0 < _Count)
        {
            do
            {
                *current = *_Val;
                --remaining;
                ++current;
            } while (remaining > 0);
        }
    }

    /// <summary>
    /// Forward pair copy with an unused allocator, returning the written block's end.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** noh(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Dest, aoy* _Al)
    {
        int byteCount;
        uint count = (uint)(int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = (int)(count) * 4;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntityPair**)(end);
    }

    /// <summary>
    /// Forward CVBSPEntity copy with an unused allocator, returning the written block's end.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** noi(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Dest, bzs* _Al)
    {
        int byteCount;
        uint count = (uint)(int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = (int)(count) * 4;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntity**)(end);
    }

    /// <summary>
    /// Count fill that consumes its own _Count and _First parameters as the loop state; with _Count
    /// 2 it writes _First[0] and _First[1].
    /// </summary>
    internal unsafe static void noe(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, uint _Count, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Val, _Range_checked_iterator_tag _Seq_cat)
    {
        if (0 < _Count)
        {
            do
            {
                *_First = *_Val;
                --_Count;
                ++_First;
            } while (_Count > 0);
        }
    }

    /// <summary>
    /// CVBSPEntity version of the parameter-consuming count fill above.
    /// </summary>
    internal unsafe static void nog(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, uint _Count, Crafty.Objects.CVBSPObject.CVBSPEntity** _Val, _Range_checked_iterator_tag _Seq_cat)
    {
        if (0 < _Count)
        {
            do
            {
                *_First = *_Val;
                --_Count;
                ++_First;
            } while (_Count > 0);
        }
    }

    /// <summary>
    /// Forward pair copy; neither the allocator nor the tags alter the byte count or the returned
    /// end.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntityPair** noj(Crafty.Objects.CVBSPObject.CVBSPEntityPair** _First, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Last, Crafty.Objects.CVBSPObject.CVBSPEntityPair** _Dest, aoy* _Al, _Scalar_ptr_iterator_tag _Overlap, _Range_checked_iterator_tag _Range_cat)
    {
        int byteCount;
        uint count = (uint)(int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = (int)(count) * 4;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntityPair**)(end);
    }

    /// <summary>
    /// Forward CVBSPEntity copy; for an empty range no memmove_s call is made and _Dest is returned
    /// unchanged.
    /// </summary>
    internal unsafe static Crafty.Objects.CVBSPObject.CVBSPEntity** nok(Crafty.Objects.CVBSPObject.CVBSPEntity** _First, Crafty.Objects.CVBSPObject.CVBSPEntity** _Last, Crafty.Objects.CVBSPObject.CVBSPEntity** _Dest, bzs* _Al, _Scalar_ptr_iterator_tag _Overlap, _Range_checked_iterator_tag _Range_cat)
    {
        int byteCount;
        uint count = (uint)(int)(((byte*)_Last - (byte*)_First) >> 2);
        byteCount = (int)(count) * 4;
        byte* end = (byte*)_Dest + byteCount;
        if (count > 0)
        {
            Module1.memmove_s((void*)(_Dest), (uint)(byteCount), (void*)(_First), (uint)(byteCount));
        }

        return (Crafty.Objects.CVBSPObject.CVBSPEntity**)(end);
    }
}

internal partial class Module1
{
    /// <summary>
    /// Copies the pointers from _First up to, but not including, _Last into _Dest and returns the
    /// position just past the last one written. The count is the byte distance shifted right by
    /// two, so each element counts as four bytes. For example, _First at 0x1000 and _Last at 0x100C
    /// give a count of 3, a byteCount of 12 and a result of _Dest + 3. The allocator and both tag
    /// parameters are not read.
    /// </summary>
    internal static unsafe Crafty.Configuration.GameInfo.CModification** pnr(Crafty.Configuration.GameInfo.CModification** _First, Crafty.Configuration.GameInfo.CModification** _Last, Crafty.Configuration.GameInfo.CModification** _Dest, std.zp* allocator, std._Scalar_ptr_iterator_tag scalarTag, std._Range_checked_iterator_tag checkedTag)
    {
        int byteCount;
        uint _Count;
        
        // Both pointers are converted to int before subtracting, so the distance is computed on
        // 32-bit address values. _Last must not come before _First, or the unsigned count wraps to
        // a very large value.
        _Count = (uint) (((int) _Last - (int) _First) >> 2);
        byteCount = (int) _Count * 4;
        // An empty range skips the copy, and the function returns _Dest unchanged.
        if (_Count != 0)
            memmove_s(_Dest, (uint) byteCount, _First, (uint) byteCount);
        // Pointer arithmetic on the CModification** result scales by the element size, so adding
        // _Count moves past exactly the elements copied.
        return _Dest + (int) _Count;
    }
    
    /// <summary>
    /// Reinterprets the property list pointer as a Crafty.Collections.vm pointer and lets ppa do
    /// the lookup. The index is passed through unchanged, so any range checking is left to ppa.
    /// </summary>
    internal static unsafe Crafty.Configuration.Specifications.CProperty* pnu(Crafty.Configuration.Specifications.CPropertyLinkedList* self, uint uiIndex)
    {
        return ppa((Crafty.Collections.vm*)self, uiIndex);
    }
    
    /// <summary>
    /// Uses the same reinterpretation as pnu, but ral does the lookup instead of ppa.
    /// </summary>
    internal static unsafe Crafty.Configuration.Specifications.CProperty* rah(Crafty.Configuration.Specifications.CPropertyLinkedList* self, uint uiIndex)
    {
        return ral((Crafty.Collections.vm*)self, uiIndex);
    }
    
    /// <summary>
    /// Returns its argument unchanged and touches no state.
    /// </summary>
    internal static unsafe Crafty.Collections.vn* pny(Crafty.Collections.vn* self)
    {
        return self;
    }
    
    /// <summary>
    /// Group-list counterpart of pnu: the pointer is reinterpreted as Crafty.Collections.vo, and
    /// ppn receives the index unchanged.
    /// </summary>
    internal static unsafe Crafty.Configuration.Specifications.CGroup* pob(Crafty.Configuration.Specifications.CGroupLinkedList* self, uint uiIndex)
    {
        return ppn((Crafty.Collections.vo*)self, uiIndex);
    }
    
    /// <summary>
    /// Group-list counterpart of rah, forwarding to rao.
    /// </summary>
    internal static unsafe Crafty.Configuration.Specifications.CGroup* rai(Crafty.Configuration.Specifications.CGroupLinkedList* self, uint uiIndex)
    {
        return rao((Crafty.Collections.vo*)self, uiIndex);
    }
    
    internal static unsafe Crafty.Collections.vp* pof(Crafty.Collections.vp* self)
    {
        return self;
    }
    
    /// <summary>
    /// The CString is taken to start at offset 0 of the property, so the same address is returned
    /// with a different type and nothing is copied.
    /// </summary>
    internal static unsafe Crafty.Types.CString* pog(Crafty.Configuration.Specifications.CProperty* self)
    {
        return (Crafty.Types.CString*)self;
    }
    
    /// <summary>
    /// Runs poj on the group first. Only when bit 0 of __dele is set does it also free the storage
    /// with delete; other bits are ignored. With __dele = 1 the group is cleaned up and freed; with
    /// __dele = 0 it is only cleaned up. The same address is returned either way, so it must not be
    /// dereferenced after freeing.
    /// </summary>
    internal static unsafe void* poi(Crafty.Configuration.Specifications.CGroup* self, uint __dele)
    {
        poj(self);
        if ((__dele & 1) != 0)
        {
            delete(self);
        }
        
        return self;
    }
    
    /// <summary>
    /// Clears the first field, which pol reads as the CGroup pointer to release. A specification
    /// built without a reader therefore holds no group, and pol skips it.
    /// </summary>
    internal static unsafe Crafty.Configuration.CSpecification* pok(Crafty.Configuration.CSpecification* self)
    {
        *(int*)self = 0;
        return self;
    }
    
    /// <summary>
    /// The field is cleared before poq runs, so poq starts from an empty specification, and
    /// whatever it stores there is what pol later releases.
    /// </summary>
    internal static unsafe Crafty.Configuration.CSpecification* pok(Crafty.Configuration.CSpecification* self, Crafty.IO.Readers.IReader* Reader)
    {
        *(int*)self = 0;
        poq(self, Reader);
        return self;
    }
    
    /// <summary>
    /// Releases the group held in the specification's first field: poj cleans it up and delete
    /// frees it. A null field, as left by the reader-less pok, is skipped.
    /// </summary>
    internal static unsafe void pol(Crafty.Configuration.CSpecification* self)
    {
        Crafty.Configuration.Specifications.CGroup* group;
        
        group = *(Crafty.Configuration.Specifications.CGroup**)self;
        if (group != null)
        {
            poj(group);
            delete(group);
        }
    }
    
    /// <summary>
    /// Reports emptiness as a byte: 1 when the int at offset 12 is zero, 0 otherwise. It reads the
    /// same field pou returns, so a count of 3 gives 0 here and 3 from pou.
    /// </summary>
    internal static unsafe byte pot(Crafty.Collections.vm* self)
    {
        return (byte)(*(int*)((int)self + 12) == 0 ? 1 : 0);
    }
    
    /// <summary>
    /// Returns the int at offset 12 reinterpreted as unsigned.
    /// </summary>
    internal static unsafe uint pou(Crafty.Collections.vm* self)
    {
        return (uint)(*(int*)((int)self + 12));
    }
    
    /// <summary>
    /// Does nothing; calling it has no effect.
    /// </summary>
    internal static unsafe void ppd(Crafty.Collections.vn* self)
    {
    }
    
    /// <summary>
    /// Stores the value returned by pqh at offset 4 and sets the int at offset 8 to zero. ppz and
    /// pqa read that offset-8 int, so a freshly set-up object reports a count of zero and empty.
    /// </summary>
    internal static unsafe std.ud* ppe(std.ud* self)
    {
        *(int*)((int)self + 4) = (int)pqh(self);
        *(int*)((int)self + 8) = 0;
        return self;
    }
    
    /// <summary>
    /// Leaves all the work to pqi.
    /// </summary>
    internal static unsafe void ppf(std.ud* self)
    {
        pqi(self);
    }
    
    /// <summary>
    /// Same emptiness test as pot, on the int at offset 12. Because otb treats offset 4 as an
    /// embedded object, this int is the one pqk and pql read at offset 8 of that embedded object.
    /// </summary>
    internal static unsafe byte pph(Crafty.Collections.vo* self)
    {
        return (byte)(*(int*)((int)self + 12) == 0 ? 1 : 0);
    }
    
    internal static unsafe uint ppi(Crafty.Collections.vo* self)
    {
        return (uint)(*(int*)((int)self + 12));
    }
    
    /// <summary>
    /// Fills result with two words: first the address of the object embedded at offset 4 of self,
    /// then the word at offset 4 of that embedded object. For self at 0x2000, the embedded object
    /// is at 0x2004, so result receives 0x2004 and the word stored at 0x2008. This matches what oxi
    /// produces when called on the embedded object directly.
    /// </summary>
    internal static unsafe std.ug.ui* otb(Crafty.Collections.vo* self, std.ug.ui* result)
    {
        std.ug* list;
        
        list = (std.ug*)((int)self + 4);
        *(int*)((int)result + 4) = *(int*)((int)list + 4);
        *(std.ug**)result = list;
        return result;
    }
    
    internal static unsafe void ppq(Crafty.Collections.vp* self)
    {
    }
    
    /// <summary>
    /// Same set-up as ppe, for std.ug: offset 4 receives what pqs returns, and the int at offset 8,
    /// read by pqk and pql, starts at zero.
    /// </summary>
    internal static unsafe std.ug* ppr(std.ug* self)
    {
        *(int*)((int)self + 4) = (int)pqs(self);
        *(int*)((int)self + 8) = 0;
        return self;
    }
    
    /// <summary>
    /// Leaves all the work to pqt.
    /// </summary>
    internal static unsafe void pps(std.ug* self)
    {
        pqt(self);
    }
    
    /// <summary>
    /// Returns the int at offset 8, the field ppe sets to zero.
    /// </summary>
    internal static unsafe uint ppz(std.ud* self)
    {
        return (uint)(*(int*)((int)self + 8));
    }
    
    /// <summary>
    /// Returns true only when the offset-8 int is zero; the attribute marshals the bool as a single
    /// byte.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool pqa(std.ud* self)
    {
        return *(int*)((int)self + 8) == 0;
    }
    
    /// <summary>
    /// Returns self unchanged; _Al is not read.
    /// </summary>
    internal static unsafe std.xx* pqj(std.xx* self, std.xd* _Al)
    {
        return self;
    }
    
    internal static unsafe std.xd* hnb(std.xd* value)
    {
        return value;
    }
    
    /// <summary>
    /// Writes self into the first word of result and copies self's offset-4 word, the value ppr
    /// stored from pqs, into the second word.
    /// </summary>
    internal static unsafe std.ug.ui* oxi(std.ug* self, std.ug.ui* result)
    {
        *(int*)((int)result + 4) = *(int*)((int)self + 4);
        *(std.ug**)result = self;
        return result;
    }
    
    /// <summary>
    /// Returns the int at offset 8 that ppr sets to zero.
    /// </summary>
    internal static unsafe uint pqk(std.ug* self)
    {
        return (uint)(*(int*)((int)self + 8));
    }
    
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool pql(std.ug* self)
    {
        return *(int*)((int)self + 8) == 0;
    }
    
    internal static unsafe std.xz* pqu(std.xz* self, std.xh* _Al)
    {
        return self;
    }
    
    internal static unsafe std.xh* hnc(std.xh* value)
    {
        return value;
    }
    
    /// <summary>
    /// Returns the address of the pointer field at offset 4 of the node, so callers can read or
    /// overwrite that link in place.
    /// </summary>
    internal static unsafe std.xw._Node** pqv(std.xw._Node* _Pnode)
    {
        return (std.xw._Node**)((int)_Pnode + 4);
    }
    
    internal static unsafe std.yu* pqx(std.yu* self, std.xd* _Al)
    {
        return self;
    }
    
    /// <summary>
    /// Frees the node with delete. count is not read, so a single node is released whatever count
    /// says.
    /// </summary>
    internal static unsafe void pqy(std.yv* self, std.xw._Node* _Ptr, uint count)
    {
        delete(_Ptr);
    }
    
    internal static unsafe void pra(std.yv* self, std.xw._Node* _Ptr)
    {
    }
    
    /// <summary>
    /// Writes *_Val into *_Ptr only when _Ptr is non-null; a null destination is skipped silently.
    /// _Val is dereferenced whenever _Ptr is non-null, so it must be valid in that case.
    /// </summary>
    internal static unsafe void prb(std.yw* self, std.xw._Node** _Ptr, std.xw._Node** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe void prc(std.yw* self, std.xw._Node** _Ptr)
    {
    }
    
    /// <summary>
    /// Same as pqv, for std.xy nodes: returns the address of the pointer field at offset 4.
    /// </summary>
    internal static unsafe std.xy._Node** prd(std.xy._Node* _Pnode)
    {
        return (std.xy._Node**)((int)_Pnode + 4);
    }
    
    internal static unsafe std.yx* prf(std.yx* self, std.xh* _Al)
    {
        return self;
    }
    
    /// <summary>
    /// Same as pqy: the node is deleted and count is ignored.
    /// </summary>
    internal static unsafe void prg(std.yy* self, std.xy._Node* _Ptr, uint count)
    {
        delete(_Ptr);
    }
    
    internal static unsafe void pri(std.yy* self, std.xy._Node* _Ptr)
    {
    }
    
    /// <summary>
    /// Same guarded copy as prb.
    /// </summary>
    internal static unsafe void prj(std.yz* self, std.xy._Node** _Ptr, std.xy._Node** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe void prk(std.yz* self, std.xy._Node** _Ptr)
    {
    }
    
    /// <summary>
    /// Reads the node pointer kept in the second word, the word prq fills from _Pnode.
    /// </summary>
    internal static unsafe std.xy._Node* prm(std.ug.uh* self)
    {
        return *(std.xy._Node**)((int)self + 4);
    }
    
    /// <summary>
    /// Reads the node pointer in the second word, as prm does for the other node type.
    /// </summary>
    internal static unsafe std.xw._Node* pro(std.ud.ue* self)
    {
        return *(std.xw._Node**)((int)self + 4);
    }
    
    /// <summary>
    /// Builds the two-word object in place. The first word is cleared, the node goes into the
    /// second word, and only then is the list pointer stored in the first word. A null _Plist
    /// triggers _invalid_parameter_noinfo before that store; if the handler returns, the first word
    /// ends up null anyway.
    /// </summary>
    internal static unsafe std.ug.ui* prq(std.ug.ui* self, std.xy._Node* _Pnode, std.ug* _Plist)
    {
        *(int*)self = 0;
        *(std.xy._Node**)((int)self + 4) = _Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        
        *(std.ug**)self = _Plist;
        return self;
    }
    
    internal static unsafe std.xw* prt(std.xw* self, std.xd* _Al)
    {
        return self;
    }
    
    internal static unsafe std.xy* prv(std.xy* self, std.xh* _Al)
    {
        return self;
    }
    
    /// <summary>
    /// Returns the constant 1073741823 (2^30 - 1) without reading self. pry, psa, psb, pvt, pvv,
    /// pyx and pyz return the same value.
    /// </summary>
    internal static unsafe uint prw(std.ud* self)
    {
        return 1073741823;
    }
    
    /// <summary>
    /// Guarded pointer copy: nothing is written when _Ptr is null, and self is not read.
    /// </summary>
    internal static unsafe void prx(std.xd* self, Crafty.Configuration.Specifications.CProperty** _Ptr, Crafty.Configuration.Specifications.CProperty** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe uint pry(std.ug* self)
    {
        return 1073741823;
    }
    
    internal static unsafe void prz(std.xh* self, Crafty.Configuration.Specifications.CGroup** _Ptr, Crafty.Configuration.Specifications.CGroup** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    /// <summary>
    /// Returns the same constant as prw, independent of self.
    /// </summary>
    internal static unsafe uint psa(std.xd* self)
    {
        return 1073741823;
    }
    
    internal static unsafe uint psb(std.xh* self)
    {
        return 1073741823;
    }
    
    internal static unsafe std.yw* psc(std.yw* self, std.xd* _Al)
    {
        return self;
    }
    
    internal static unsafe void pse(std.xw._Node* _Ptr)
    {
    }
    
    /// <summary>
    /// Static form of the guarded copy used by prb, with no self parameter.
    /// </summary>
    internal static unsafe void psf(std.xw._Node** _Ptr, std.xw._Node** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe void psg(std.xw._Node** _Ptr)
    {
    }
    
    internal static unsafe std.yz* psh(std.yz* self, std.xh* _Al)
    {
        return self;
    }
    
    /// <summary>
    /// Does nothing with the node.
    /// </summary>
    internal static unsafe void psj(std.xy._Node* _Ptr)
    {
    }
    
    internal static unsafe void psk(std.xy._Node** _Ptr, std.xy._Node** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe void psl(std.xy._Node** _Ptr)
    {
    }
    
    internal static unsafe std.yv* psm(std.yv* self, std.xd* _Al)
    {
        return self;
    }
    
    internal static unsafe std.yy* psn(std.yy* self, std.xh* _Al)
    {
        return self;
    }
    
    /// <summary>
    /// Guarded copy of a property pointer; a null _Ptr means no write.
    /// </summary>
    internal static unsafe void pso(Crafty.Configuration.Specifications.CProperty** _Ptr, Crafty.Configuration.Specifications.CProperty** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe void psp(Crafty.Configuration.Specifications.CGroup** _Ptr, Crafty.Configuration.Specifications.CGroup** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    /// <summary>
    /// The null engine returns 1 from this query without consulting any state.
    /// </summary>
    internal static unsafe byte pst(Crafty.Physics.CNullEngine* self)
    {
        return 1;
    }
    
    /// <summary>
    /// Does nothing.
    /// </summary>
    internal static unsafe void psu(Crafty.Physics.CNullEngine* self)
    {
    }
    
    /// <summary>
    /// Advancing by fTimeElapsed has no effect; the elapsed time is ignored.
    /// </summary>
    internal static unsafe void psv(Crafty.Physics.CNullEngine* self, float fTimeElapsed)
    {
    }
    
    internal static unsafe void psw(Crafty.Physics.CNullEngine* self)
    {
    }
    
    /// <summary>
    /// Every psx overload of the null engine returns 1 without storing its argument, so callers see
    /// success but nothing is tracked. The matching psy overloads have nothing to undo and do
    /// nothing.
    /// </summary>
    internal static unsafe byte psx(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsActor* pActor)
    {
        return 1;
    }
    
    internal static unsafe void psy(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsActor* pActor)
    {
    }
    
    /// <summary>
    /// Box overload: returns 1 and keeps no reference.
    /// </summary>
    internal static unsafe byte psx(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsBox* pBox)
    {
        return 1;
    }
    
    internal static unsafe void psy(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsBox* pBox)
    {
    }
    
    internal static unsafe byte psx(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsCylinder* pCylinder)
    {
        return 1;
    }
    
    internal static unsafe void psy(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsCylinder* pCylinder)
    {
    }
    
    /// <summary>
    /// Mesh overload: behaves the same way.
    /// </summary>
    internal static unsafe byte psx(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsMesh* pMesh)
    {
        return 1;
    }
    
    internal static unsafe void psy(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsMesh* pMesh)
    {
    }
    
    internal static unsafe byte psx(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsPlane* pPlane)
    {
        return 1;
    }
    
    internal static unsafe void psy(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsPlane* pPlane)
    {
    }
    
    /// <summary>
    /// Scene overload: also returns 1. Unlike ptm on the real engine, the scene is not handed on
    /// anywhere.
    /// </summary>
    internal static unsafe byte psx(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsScene* pScene)
    {
        return 1;
    }
    
    internal static unsafe void psy(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsScene* pScene)
    {
    }
    
    internal static unsafe byte psx(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsSphere* pSphere)
    {
        return 1;
    }
    
    internal static unsafe void psy(Crafty.Physics.CNullEngine* self, Crafty.Physics.Registerables.CPhysicsSphere* pSphere)
    {
    }
    
    /// <summary>
    /// Reads the byte at offset 5 of the engine; pth reads the neighbouring byte at offset 4.
    /// </summary>
    internal static unsafe byte psz(Crafty.Physics.CPhysicsEngine* self)
    {
        return *(byte*)((int)self + 5);
    }
    
    internal static unsafe Crafty.Collections.cil* pte(Crafty.Collections.cil* self)
    {
        return self;
    }
    
    /// <summary>
    /// Returns the byte at offset 4 of the engine.
    /// </summary>
    internal static unsafe byte pth(Crafty.Physics.CPhysicsEngine* self)
    {
        return *(byte*)((int)self + 4);
    }
    
    /// <summary>
    /// Hands the scene to ptx, which works on the Crafty.Collections.cik stored at offset 12 of the
    /// engine. ptt and ptu on that same object then report its emptiness and count.
    /// </summary>
    internal static unsafe void ptm(Crafty.Physics.CPhysicsEngine* self, Crafty.Physics.Registerables.CPhysicsScene* pScene)
    {
        ptx((Crafty.Collections.cik*)((int)self + 12), pScene);
    }
    
    /// <summary>
    /// Returns 1 when the int at offset 12 is zero. That int lies at offset 8 of the std.cht
    /// embedded at offset 4, the field pum and pun read.
    /// </summary>
    internal static unsafe byte ptt(Crafty.Collections.cik* self)
    {
        return (byte)(*(int*)((int)self + 12) == 0 ? 1 : 0);
    }
    
    internal static unsafe uint ptu(Crafty.Collections.cik* self)
    {
        return (uint)(*(int*)((int)self + 12));
    }
    
    /// <summary>
    /// Same layout as otb: result gets the address of the std.cht at offset 4 of self, then that
    /// object's offset-4 word.
    /// </summary>
    internal static unsafe std.cht.chv* pud(Crafty.Collections.cik* self, std.cht.chv* result)
    {
        std.cht* list;
        
        list = (std.cht*)((int)self + 4);
        *(int*)((int)result + 4) = *(int*)((int)list + 4);
        *(std.cht**)result = list;
        return result;
    }
    
    internal static unsafe void pue(Crafty.Collections.cil* self)
    {
    }
    
    /// <summary>
    /// Sets up the std.cht: offset 4 gets what puu returns, and the int at offset 8 starts at zero.
    /// </summary>
    internal static unsafe std.cht* puf(std.cht* self)
    {
        *(int*)((int)self + 4) = (int)puu(self);
        *(int*)((int)self + 8) = 0;
        return self;
    }
    
    internal static unsafe void pug(std.cht* self)
    {
        puv(self);
    }
    
    /// <summary>
    /// Iterator inequality. Both iterators must carry the same non-null container in their first
    /// word, or _invalid_parameter_noinfo is called. The result is true when their node words at
    /// offset 4 differ; for two iterators of one list sitting on nodes 0x3000 and 0x3010, it
    /// returns true.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool puj(std.cht.chu* self, std.cht.chu* _Right)
    {
        uint container;
        
        container = *(uint*)self;
        // The zero test catches an iterator never attached to a list; the second test catches
        // iterators taken from different lists.
        if ((container == 0) || (container != *(uint*)_Right))
        {
            _invalid_parameter_noinfo();
        }
        
        return *(int*)((int)self + 4) != *(int*)((int)_Right + 4);
    }
    
    /// <summary>
    /// The two pul overloads fill different result types with the same layout: the list pointer
    /// first, then the list's offset-4 word.
    /// </summary>
    internal static unsafe std.cht.chv* pul(std.cht* self, std.cht.chv* result)
    {
        *(int*)((int)result + 4) = *(int*)((int)self + 4);
        *(std.cht**)result = self;
        return result;
    }
    
    internal static unsafe std.cht.chu* pul(std.cht* self, std.cht.chu* result)
    {
        *(int*)((int)result + 4) = *(int*)((int)self + 4);
        *(std.cht**)result = self;
        return result;
    }
    
    /// <summary>
    /// Returns the offset-8 int that puf sets to zero.
    /// </summary>
    internal static unsafe uint pum(std.cht* self)
    {
        return (uint)(*(int*)((int)self + 8));
    }
    
    /// <summary>
    /// Returns true only when that int is zero.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool pun(std.cht* self)
    {
        return *(int*)((int)self + 8) == 0;
    }
    
    internal static unsafe std.cju* puw(std.cju* self, std.cjg* _Al)
    {
        return self;
    }
    
    internal static unsafe std.cjg* pux(std.cjg* self)
    {
        return self;
    }
    
    /// <summary>
    /// Returns self without reading other; no fields are copied.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.cjg* pux(std.cjg* self, std.cjg* other)
    {
        return self;
    }
    
    /// <summary>
    /// Equality counterpart of puj, with the same container check; true when both offset-4 node
    /// words are equal.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool pva(std.cht.chu* self, std.cht.chu* _Right)
    {
        uint container;
        
        container = *(uint*)self;
        if ((container == 0) || (container != *(uint*)_Right))
        {
            _invalid_parameter_noinfo();
        }
        
        return *(int*)((int)self + 4) == *(int*)((int)_Right + 4);
    }
    
    /// <summary>
    /// Node layout: pointers to other nodes at offsets 0 and 4, and the stored CPhysicsScene
    /// pointer at offset 8. pvb, pvc and pvd each return the address of one of these fields.
    /// </summary>
    internal static unsafe std.ciq._Node** pvb(std.ciq._Node* _Pnode)
    {
        return (std.ciq._Node**)_Pnode;
    }
    
    internal static unsafe std.ciq._Node** pvc(std.ciq._Node* _Pnode)
    {
        return (std.ciq._Node**)((int)_Pnode + 4);
    }
    
    /// <summary>
    /// Returns the address of the stored scene pointer, so writing through it changes the node's
    /// value in place.
    /// </summary>
    internal static unsafe Crafty.Physics.Registerables.CPhysicsScene** pvd(std.ciq._Node* _Pnode)
    {
        return (Crafty.Physics.Registerables.CPhysicsScene**)((int)_Pnode + 8);
    }
    
    internal static unsafe std.cjv* pvf(std.cjv* self, std.cjg* _Al)
    {
        return self;
    }
    
    /// <summary>
    /// Frees one node with delete; count is not used.
    /// </summary>
    internal static unsafe void pvg(std.cir* self, std.ciq._Node* _Ptr, uint count)
    {
        delete(_Ptr);
    }
    
    internal static unsafe void pvi(std.cir* self, std.ciq._Node* _Ptr)
    {
    }
    
    internal static unsafe void pvj(std.cix* self, std.ciq._Node** _Ptr, std.ciq._Node** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe void pvk(std.cix* self, std.ciq._Node** _Ptr)
    {
    }
    
    /// <summary>
    /// Same construction as prq, for this iterator type: clear, store the node, check _Plist, then
    /// store _Plist.
    /// </summary>
    internal static unsafe std.cht.chv* pvl(std.cht.chv* self, std.ciq._Node* _Pnode, std.cht* _Plist)
    {
        *(int*)self = 0;
        *(std.ciq._Node**)((int)self + 4) = _Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        
        *(std.cht**)self = _Plist;
        return self;
    }
    
    /// <summary>
    /// Same steps as pvl, for the other iterator type.
    /// </summary>
    internal static unsafe std.cht.chu* pvn(std.cht.chu* self, std.ciq._Node* _Pnode, std.cht* _Plist)
    {
        *(int*)self = 0;
        *(std.ciq._Node**)((int)self + 4) = _Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        
        *(std.cht**)self = _Plist;
        return self;
    }
    
    /// <summary>
    /// Reads the node word at offset 4, the one pvn stores.
    /// </summary>
    internal static unsafe std.ciq._Node* pvp(std.cht.chu* self)
    {
        return *(std.ciq._Node**)((int)self + 4);
    }
    
    /// <summary>
    /// Clears only the first word.
    /// </summary>
    internal static unsafe std.ciu* pvq(std.ciu* self)
    {
        *(int*)self = 0;
        return self;
    }
    
    internal static unsafe std.ciq* pvs(std.ciq* self, std.cjg* _Al)
    {
        return self;
    }
    
    /// <summary>
    /// Returns the same constant as prw; pvv returns it as well.
    /// </summary>
    internal static unsafe uint pvt(std.cht* self)
    {
        return 1073741823;
    }
    
    internal static unsafe void pvu(std.cjg* self, Crafty.Physics.Registerables.CPhysicsScene** _Ptr, Crafty.Physics.Registerables.CPhysicsScene** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe uint pvv(std.cjg* self)
    {
        return 1073741823;
    }
    
    internal static unsafe std.cix* pvw(std.cix* self, std.cjg* _Al)
    {
        return self;
    }
    
    internal static unsafe void pvy(std.ciq._Node* _Ptr)
    {
    }
    
    internal static unsafe void pvz(std.ciq._Node** _Ptr, std.ciq._Node** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe void pwa(std.ciq._Node** _Ptr)
    {
    }
    
    internal static unsafe std.cir* pwb(std.cir* self, std.cjg* _Al)
    {
        return self;
    }
    
    internal static unsafe void pwc(Crafty.Physics.Registerables.CPhysicsScene** _Ptr, Crafty.Physics.Registerables.CPhysicsScene** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    /// <summary>
    /// Reads the scene pointer held at offset 12 of the actor. Together with pwe and pzh, this
    /// forms a chain from geometry to actor to scene to engine, each link stored at offset 12 of
    /// its owner.
    /// </summary>
    internal static unsafe Crafty.Physics.Registerables.CPhysicsScene* pwd(Crafty.Physics.Registerables.CPhysicsActor* self)
    {
        return *(Crafty.Physics.Registerables.CPhysicsScene**)((int)self + 12);
    }
    
    /// <summary>
    /// Reads the engine pointer held at offset 12 of the scene.
    /// </summary>
    internal static unsafe Crafty.Physics.CPhysicsEngine* pwe(Crafty.Physics.Registerables.CPhysicsScene* self)
    {
        return *(Crafty.Physics.CPhysicsEngine**)((int)self + 12);
    }
    
    internal static unsafe Crafty.Collections.cih* pwj(Crafty.Collections.cih* self)
    {
        return self;
    }
    
    /// <summary>
    /// The actor's type is fixed; pzl, pzs, qae and qal return Box, Cylinder, Mesh and Plane in the
    /// same way.
    /// </summary>
    internal static unsafe Crafty.Physics.Registerables.EPhysicsType pwl(Crafty.Physics.Registerables.CPhysicsActor* self)
    {
        return Crafty.Physics.Registerables.EPhysicsType.Actor;
    }
    
    /// <summary>
    /// Returns 1 regardless of state. pwn ignores bEnabled, so nothing can change what this
    /// returns.
    /// </summary>
    internal static unsafe byte pwm(Crafty.Physics.Registerables.CPhysicsActor* self)
    {
        return 1;
    }
    
    internal static unsafe void pwn(Crafty.Physics.Registerables.CPhysicsActor* self, byte bEnabled)
    {
    }
    
    /// <summary>
    /// Hands the geometry to pxb, which works on the Crafty.Collections.cig embedded at offset 16
    /// of the actor.
    /// </summary>
    internal static unsafe void pwr(Crafty.Physics.Registerables.CPhysicsActor* self, Crafty.Physics.Registerables.CPhysicsGeometry* pGeometry)
    {
        pxb((Crafty.Collections.cig*)((int)self + 16), pGeometry);
    }
    
    /// <summary>
    /// Same emptiness test on the offset-12 int, which lies at offset 8 of the std.chn at offset 4
    /// and is read by pxq and pxr.
    /// </summary>
    internal static unsafe byte pwx(Crafty.Collections.cig* self)
    {
        return (byte)(*(int*)((int)self + 12) == 0 ? 1 : 0);
    }
    
    internal static unsafe uint pwy(Crafty.Collections.cig* self)
    {
        return (uint)(*(int*)((int)self + 12));
    }
    
    /// <summary>
    /// Same layout as otb and pud, for the std.chn embedded at offset 4.
    /// </summary>
    internal static unsafe std.chn.chp* pxh(Crafty.Collections.cig* self, std.chn.chp* result)
    {
        std.chn* list;
        
        list = (std.chn*)((int)self + 4);
        *(int*)((int)result + 4) = *(int*)((int)list + 4);
        *(std.chn**)result = list;
        return result;
    }
    
    internal static unsafe void pxi(Crafty.Collections.cih* self)
    {
    }
    
    /// <summary>
    /// Offset 4 gets what pxy returns, and the int at offset 8 starts at zero.
    /// </summary>
    internal static unsafe std.chn* pxj(std.chn* self)
    {
        *(int*)((int)self + 4) = (int)pxy(self);
        *(int*)((int)self + 8) = 0;
        return self;
    }
    
    internal static unsafe void pxk(std.chn* self)
    {
        pxz(self);
    }
    
    /// <summary>
    /// Inequality with the same container check as puj; true when the offset-4 node words differ.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool pxn(std.chn.cho* self, std.chn.cho* _Right)
    {
        uint container;
        
        container = *(uint*)self;
        if ((container == 0) || (container != *(uint*)_Right))
        {
            _invalid_parameter_noinfo();
        }
        
        return *(int*)((int)self + 4) != *(int*)((int)_Right + 4);
    }
    
    /// <summary>
    /// Both pxp overloads store the list pointer first and copy the list's offset-4 word second.
    /// </summary>
    internal static unsafe std.chn.chp* pxp(std.chn* self, std.chn.chp* result)
    {
        *(int*)((int)result + 4) = *(int*)((int)self + 4);
        *(std.chn**)result = self;
        return result;
    }
    
    internal static unsafe std.chn.cho* pxp(std.chn* self, std.chn.cho* result)
    {
        *(int*)((int)result + 4) = *(int*)((int)self + 4);
        *(std.chn**)result = self;
        return result;
    }
    
    internal static unsafe uint pxq(std.chn* self)
    {
        return (uint)(*(int*)((int)self + 8));
    }
    
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool pxr(std.chn* self)
    {
        return *(int*)((int)self + 8) == 0;
    }
    
    internal static unsafe std.ckg* pya(std.ckg* self, std.ciy* _Al)
    {
        return self;
    }
    
    internal static unsafe std.ciy* pyb(std.ciy* self)
    {
        return self;
    }
    
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.ciy* pyb(std.ciy* self, std.ciy* other)
    {
        return self;
    }
    
    /// <summary>
    /// Equality counterpart of pxn, with the same container check.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool pye(std.chn.cho* self, std.chn.cho* _Right)
    {
        uint container;
        
        container = *(uint*)self;
        if ((container == 0) || (container != *(uint*)_Right))
        {
            _invalid_parameter_noinfo();
        }
        
        return *(int*)((int)self + 4) == *(int*)((int)_Right + 4);
    }
    
    /// <summary>
    /// Same node layout as pvb: node pointers at offsets 0 and 4, and the stored CPhysicsGeometry
    /// pointer at offset 8.
    /// </summary>
    internal static unsafe std.cim._Node** pyf(std.cim._Node* _Pnode)
    {
        return (std.cim._Node**)_Pnode;
    }
    
    internal static unsafe std.cim._Node** pyg(std.cim._Node* _Pnode)
    {
        return (std.cim._Node**)((int)_Pnode + 4);
    }
    
    internal static unsafe Crafty.Physics.Registerables.CPhysicsGeometry** pyh(std.cim._Node* _Pnode)
    {
        return (Crafty.Physics.Registerables.CPhysicsGeometry**)((int)_Pnode + 8);
    }
    
    internal static unsafe std.ckh* pyj(std.ckh* self, std.ciy* _Al)
    {
        return self;
    }
    
    /// <summary>
    /// Deletes the node; count is not read.
    /// </summary>
    internal static unsafe void pyk(std.cin* self, std.cim._Node* _Ptr, uint count)
    {
        delete(_Ptr);
    }
    
    internal static unsafe void pym(std.cin* self, std.cim._Node* _Ptr)
    {
    }
    
    internal static unsafe void pyn(std.civ* self, std.cim._Node** _Ptr, std.cim._Node** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe void pyo(std.civ* self, std.cim._Node** _Ptr)
    {
    }
    
    /// <summary>
    /// Clears, stores the node, checks _Plist through _invalid_parameter_noinfo, then stores
    /// _Plist, as prq does.
    /// </summary>
    internal static unsafe std.chn.chp* pyp(std.chn.chp* self, std.cim._Node* _Pnode, std.chn* _Plist)
    {
        *(int*)self = 0;
        *(std.cim._Node**)((int)self + 4) = _Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        
        *(std.chn**)self = _Plist;
        return self;
    }
    
    internal static unsafe std.chn.cho* pyr(std.chn.cho* self, std.cim._Node* _Pnode, std.chn* _Plist)
    {
        *(int*)self = 0;
        *(std.cim._Node**)((int)self + 4) = _Pnode;
        if (_Plist == null)
        {
            _invalid_parameter_noinfo();
        }
        
        *(std.chn**)self = _Plist;
        return self;
    }
    
    /// <summary>
    /// Reads the node word at offset 4, the one pyr stores.
    /// </summary>
    internal static unsafe std.cim._Node* pyt(std.chn.cho* self)
    {
        return *(std.cim._Node**)((int)self + 4);
    }
    
    internal static unsafe std.cis* pyu(std.cis* self)
    {
        *(int*)self = 0;
        return self;
    }
    
    internal static unsafe std.cim* pyw(std.cim* self, std.ciy* _Al)
    {
        return self;
    }
    
    internal static unsafe uint pyx(std.chn* self)
    {
        return 1073741823;
    }
    
    /// <summary>
    /// Guarded copy of a geometry pointer; a null _Ptr means no write.
    /// </summary>
    internal static unsafe void pyy(std.ciy* self, Crafty.Physics.Registerables.CPhysicsGeometry** _Ptr, Crafty.Physics.Registerables.CPhysicsGeometry** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe uint pyz(std.ciy* self)
    {
        return 1073741823;
    }
    
    internal static unsafe std.civ* pza(std.civ* self, std.ciy* _Al)
    {
        return self;
    }
    
    internal static unsafe void pzc(std.cim._Node* _Ptr)
    {
    }
    
    internal static unsafe void pzd(std.cim._Node** _Ptr, std.cim._Node** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    internal static unsafe void pze(std.cim._Node** _Ptr)
    {
    }
    
    internal static unsafe std.cin* pzf(std.cin* self, std.ciy* _Al)
    {
        return self;
    }
    
    internal static unsafe void pzg(Crafty.Physics.Registerables.CPhysicsGeometry** _Ptr, Crafty.Physics.Registerables.CPhysicsGeometry** _Val)
    {
        if (_Ptr != null)
            *_Ptr = *_Val;
    }
    
    /// <summary>
    /// Reads the actor pointer at offset 12 of the geometry, the first link of the chain followed
    /// further by pwd and pwe.
    /// </summary>
    internal static unsafe Crafty.Physics.Registerables.CPhysicsActor* pzh(Crafty.Physics.Registerables.CPhysicsGeometry* self)
    {
        return *(Crafty.Physics.Registerables.CPhysicsActor**)((int)self + 12);
    }
    
    internal static unsafe Crafty.Physics.Registerables.EPhysicsType pzl(Crafty.Physics.Registerables.CPhysicsBox* self)
    {
        return Crafty.Physics.Registerables.EPhysicsType.Box;
    }
    
    /// <summary>
    /// Does nothing with the options, camera or frustum; the cylinder, mesh and plane versions are
    /// empty as well.
    /// </summary>
    internal static unsafe void pzm(Crafty.Physics.Registerables.CPhysicsBox* self, Crafty.Engine.COptions* Options, Crafty.Engine.Cameras.CCamera* Camera, Crafty.Engine.CFrustum* Frustum)
    {
    }
    
    internal static unsafe Crafty.Physics.Registerables.EPhysicsType pzs(Crafty.Physics.Registerables.CPhysicsCylinder* self)
    {
        return Crafty.Physics.Registerables.EPhysicsType.Cylinder;
    }
    
    internal static unsafe void pzt(Crafty.Physics.Registerables.CPhysicsCylinder* self, Crafty.Engine.COptions* Options, Crafty.Engine.Cameras.CCamera* Camera, Crafty.Engine.CFrustum* Frustum)
    {
    }
    
    /// <summary>
    /// Each of two pointers is passed to qel only when its own flag byte is non-zero. The byte at
    /// offset 8 guards the pointer at offset 12, and the byte at offset 24 guards the pointer at
    /// offset 28. With a flag of 0, that pointer is left alone.
    /// </summary>
    internal static unsafe void pzz(Crafty.Physics.Registerables.CPhysicsMeshData* self)
    {
        if (*(byte*)((int)self + 8) != 0)
        {
            qel(*(void**)((int)self + 12));
        }
        
        if (*(byte*)((int)self + 24) != 0)
        {
            qel(*(void**)((int)self + 28));
        }
    }
    
    /// <summary>
    /// Makes the same two guarded qel calls as pzz, then frees the object only when bit 0 of __dele
    /// is set. The original address is returned either way.
    /// </summary>
    internal static unsafe void* qad(Crafty.Physics.Registerables.CPhysicsMeshData* self, uint __dele)
    {
        if (*(byte*)((int)self + 8) != 0)
        {
            qel(*(void**)((int)self + 12));
        }
        
        if (*(byte*)((int)self + 24) != 0)
        {
            qel(*(void**)((int)self + 28));
        }
        
        if ((__dele & 1) != 0)
        {
            delete(self);
        }
        
        return self;
    }
    
    internal static unsafe Crafty.Physics.Registerables.EPhysicsType qae(Crafty.Physics.Registerables.CPhysicsMesh* self)
    {
        return Crafty.Physics.Registerables.EPhysicsType.Mesh;
    }
    
    internal static unsafe void qaf(Crafty.Physics.Registerables.CPhysicsMesh* self, Crafty.Engine.COptions* Options, Crafty.Engine.Cameras.CCamera* Camera, Crafty.Engine.CFrustum* Frustum)
    {
    }
    
    /// <summary>
    /// Builds the plane in place as four floats: the three normal components at offsets 0, 4 and 8,
    /// and Distance at offset 12. Normal (0, 1, 0) with Distance 5 gives (0, 1, 0, 5); the normal
    /// is copied as given, not rescaled.
    /// </summary>
    internal static unsafe Crafty.Types.CPlane* hbo(Crafty.Types.CPlane* self, Crafty.Types.CVector3* Normal, float Distance)
    {
        *(float*)self = *(float*)Normal;
        *(float*)((int)self + 4) = *(float*)((int)Normal + 4);
        *(float*)((int)self + 8) = *(float*)((int)Normal + 8);
        *(float*)((int)self + 12) = Distance;
        return self;
    }
    
    internal static unsafe Crafty.Physics.Registerables.EPhysicsType qal(Crafty.Physics.Registerables.CPhysicsPlane* self)
    {
        return Crafty.Physics.Registerables.EPhysicsType.Plane;
    }
    
    internal static unsafe void qam(Crafty.Physics.Registerables.CPhysicsPlane* self, Crafty.Engine.COptions* Options, Crafty.Engine.Cameras.CCamera* Camera, Crafty.Engine.CFrustum* Frustum)
    {
    }
    
    /// <summary>
    /// Reads the byte at offset 4 of the registerable.
    /// </summary>
    internal static unsafe byte qat(Crafty.Physics.Registerables.CPhysicsRegisterable* self)
    {
        return *(byte*)((int)self + 4);
    }
}

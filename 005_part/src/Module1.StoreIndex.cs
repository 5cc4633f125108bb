internal partial class Module1
{
    internal static unsafe std.aj* rho(std.dp.iterator* self)
    {
        // rho and rhp work on the iterator through its const_iterator view: rho returns whatever
        // rhs gives for it, and rhp lets pjf act on the same memory in place.
        std.aj* result = rhs((std.dp.const_iterator*)self);
        return result;
    }
    internal static unsafe std.dp.iterator* rhp(std.dp.iterator* self)
    {
        pjf((std.dp.const_iterator*)self);
        // The result is self itself, not a copy, so the caller sees pjf's change and can chain the
        // call.
        std.dp.iterator* result = self;
        return result;
    }
    internal static unsafe int CopyToBuffer(a.cz* _Dest, sbyte* _Source)
    {
        // strcpy_s is told the destination holds 256 bytes, so at most 255 characters plus the
        // terminator fit. A longer source makes it fail, and its nonzero error code is returned; 0
        // means the copy succeeded.
        int result = strcpy_s((sbyte*)_Dest, 256ul, _Source);
        return result;
    }
    internal static unsafe int CopyToBuffer(a.ca* _Dest, sbyte* _Source)
    {
        // Same as the 256-byte overload but with a 64-byte limit for a.ca buffers: a 63-character
        // source fits, a 64-character one does not.
        int result = strcpy_s((sbyte*)_Dest, 64ul, _Source);
        return result;
    }
    internal static unsafe std.qk* rie(std.ev* self, std.qk* retval, std.aj* _Keyval)
    {
        // rig fills the caller-supplied retval, and that same pointer is returned so the result
        // can be used inline.
        rig(self, retval, _Keyval);
        std.qk* result = retval;
        return result;
    }
    internal static unsafe void Construct(std.ju* self, StoreCopyTransactionData** _Ptr, StoreCopyTransactionData** _Val)
    {
        // The self allocator is not used; the slot is built by the two-pointer Construct below.
        Construct(_Ptr, _Val);
    }
    internal static unsafe ulong MaxSize(std.ju* self)
    {
        // The limit is a fixed positive constant, so the test below always takes the first branch
        // and the result never falls back to 1.
        ulong maxCount = 2305843009213693951ul;
        ulong count;
        if (0ul < maxCount)
        {
            count = maxCount;
        }
        else
        {
            count = 1ul;
        }
        ulong result = count;
        return result;
    }
    internal static unsafe void Construct(StoreCopyTransactionData** _Ptr, StoreCopyTransactionData** _Val)
    {
        StoreCopyTransactionData** slot;
        void* place = (void*)_Ptr;
        // @new is given the existing slot address as its place, so nothing is allocated here; the
        // 8-byte size matches one pointer.
        slot = (StoreCopyTransactionData**)@new(8ul, place);
        // When a slot comes back, the pointer held in _Val is copied into it as a raw 8-byte
        // value; a null slot leaves the memory untouched.
        if (slot != null)
        {
            *(long*)slot = *(long*)_Val;
        }
    }
    internal static unsafe std.bidirectional_iterator_tag* rip(std.bidirectional_iterator_tag* self, std.ev.iterator* iterator)
    {
        // Only the tag pointer is passed back; the iterator argument is never read.
        std.bidirectional_iterator_tag* result = self;
        return result;
    }
    internal static unsafe sbyte* __insecure__ltoa(int _Value, sbyte* _Dest, int _Radix)
    {
        sbyte* result = _ltoa(_Value, _Dest, _Radix);
        return result;
    }
    internal static unsafe sbyte* rir(int _Value, sbyte** _Dest, int _Radix)
    {
        // _Dest is dereferenced once, so it must point to a valid buffer pointer; the digits go
        // into that buffer, not into _Dest itself.
        sbyte* result = __insecure__ltoa(_Value, *_Dest, _Radix);
        return result;
    }
    internal static unsafe int FileExistsWithRetry(sbyte* FilePath, int MaxAttempts)
    {
        bool found = false;
        int attempts = 0;
        byte exists;
        // Checks up to MaxAttempts times and sleeps 200 ms after each miss, the last one included.
        // With MaxAttempts 3 and no file, there are three checks and 600 ms of sleep before 0 is
        // returned. A MaxAttempts of 0 or less skips the loop and returns 0 without checking at
        // all.
        while (!found && attempts < MaxAttempts)
        {
            // Any nonzero FileExists result counts as found and ends the loop at once, with no
            // sleep.
            if (FileExists(FilePath) != 0)
            {
                exists = 1;
            }
            else 
            {
                exists = 0;
            }
            found = exists != 0;
            if (!found)
            {
                Sleep(200u);
                attempts = attempts + 1;
            }
        }
        // 1 means the file was seen on some attempt, 0 that every attempt missed.
        int result = found ? 1 : 0;
        return result;
    }
    internal static unsafe int rji(NullStoreIndexDeserialiser* self, SORTEDSTOREINDEXTYPE* Index, sbyte* FolderPath, int MessageClass)
    {
        // rji ignores all its arguments and reports 0.
        int result = 0;
        return result;
    }
    internal static unsafe StoreIndexLoadState rjj(NullStoreIndexDeserialiser* self, SORTEDSTOREINDEXTYPE* Index, sbyte* FolderPath, int MessageClass, sbyte* Postoffice, sbyte* Mailbox, StoreIndexLoadState RequestedLoadState, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)] bool bCompound, sbyte* Hints, int CheckIntegrity, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)] bool IgnoreCorruption)
    {
        // For a non-compound load saq is run on the index; a compound load leaves the index
        // untouched here.
        if (!bCompound)
        {
            saq(Index);
        }
        // The requested state, hints, integrity and corruption arguments are not used; the result
        // is always StoreIndexLoadState_Loaded.
        StoreIndexLoadState result = StoreIndexLoadState.StoreIndexLoadState_Loaded;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rjk(NullStoreIndexDeserialiser* self)
    {
        // The null deserialiser's three flag methods answer true, false, false. The unindexed and
        // MSXML serialisers give the same three answers, while the stream XML serialiser answers
        // false, true, true.
        bool result = true;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rjl(NullStoreIndexDeserialiser* self)
    {
        bool result = false;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rjm(NullStoreIndexDeserialiser* self)
    {
        bool result = false;
        return result;
    }
    internal static unsafe int rjr(UnindexedStoreIndexSerialiser* self, SORTEDSTOREINDEXTYPE* Index, sbyte* FolderPath, int MessageClass)
    {
        // Like rji, the unindexed serialiser's rjr ignores its inputs and returns 0.
        int result = 0;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rjs(UnindexedStoreIndexSerialiser* self)
    {
        bool result = true;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rjt(UnindexedStoreIndexSerialiser* self)
    {
        bool result = false;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rju(UnindexedStoreIndexSerialiser* self)
    {
        bool result = false;
        return result;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.fq* pni(std.fq* self, std.fq* other)
    {
        // ppn receives both objects through their std.ev view; self is returned so assignments can
        // be chained.
        ppn((std.ev*)self, (std.ev*)other);
        return self;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rkb(MSXMLStoreIndexSerialiser* self)
    {
        bool result = true;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rkc(MSXMLStoreIndexSerialiser* self)
    {
        bool result = false;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rkd(MSXMLStoreIndexSerialiser* self)
    {
        bool result = false;
        return result;
    }
    internal static unsafe void BackupSerialisation(MSXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        // self is not passed on, so each of these backup methods depends on FolderPath alone. The
        // stream XML serialiser forwards to the same IndexXML functions, so for a given folder
        // both serialisers make identical calls.
        IndexXMLBackupSerialisation(FolderPath);
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool RestoreSerialisationBackup(MSXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        bool result = IndexXMLRestoreSerialisationBackup(FolderPath);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool RecoverSerialisation(MSXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        bool result = IndexXMLRecoverSerialisation(FolderPath);
        return result;
    }
    internal static unsafe uint GetBackupAge(MSXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        uint result = IndexXMLGetBackupAge(FolderPath);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool BackupExists(MSXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        bool result = IndexXMLBackupExists(FolderPath);
        return result;
    }
    internal static unsafe void DeleteBackupSerialisation(MSXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        IndexXMLDeleteBackupSerialisation(FolderPath);
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rkw(StreamXMLStoreIndexSerialiser* self)
    {
        // These three constants are the reverse of the MSXML serialiser's answers: false here,
        // then true and true.
        bool result = false;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rkx(StreamXMLStoreIndexSerialiser* self)
    {
        bool result = true;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rky(StreamXMLStoreIndexSerialiser* self)
    {
        bool result = true;
        return result;
    }
    internal static unsafe void BackupSerialisation(StreamXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        IndexXMLBackupSerialisation(FolderPath);
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool RestoreSerialisationBackup(StreamXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        bool result = IndexXMLRestoreSerialisationBackup(FolderPath);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool RecoverSerialisation(StreamXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        bool result = IndexXMLRecoverSerialisation(FolderPath);
        return result;
    }
    internal static unsafe uint GetBackupAge(StreamXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        uint result = IndexXMLGetBackupAge(FolderPath);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool BackupExists(StreamXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        bool result = IndexXMLBackupExists(FolderPath);
        return result;
    }
    internal static unsafe void DeleteBackupSerialisation(StreamXMLStoreIndexSerialiser* self, sbyte* FolderPath)
    {
        IndexXMLDeleteBackupSerialisation(FolderPath);
    }
    /// <summary>
    /// The base serialiser's folder-path methods do no work: the two void ones are empty, and the
    /// rest answer false or 0 whatever folder is given.
    /// </summary>
    internal static unsafe void rlj(StoreIndexSerialiser* self, sbyte* FolderPath)
    {
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rlk(StoreIndexSerialiser* self, sbyte* FolderPath)
    {
        bool result = false;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rll(StoreIndexSerialiser* self, sbyte* FolderPath)
    {
        bool result = false;
        return result;
    }
    internal static unsafe uint rlm(StoreIndexSerialiser* self, sbyte* FolderPath)
    {
        uint result = 0u;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rln(StoreIndexSerialiser* self, sbyte* FolderPath)
    {
        bool result = false;
        return result;
    }
    internal static unsafe void rlo(StoreIndexSerialiser* self, sbyte* FolderPath)
    {
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rlu(aq* self, int @null)
    {
        int isNotNull;
        // rnc raises a COM error for any nonzero argument, so rlu only returns normally when @null
        // is 0. It is then true exactly when the held pointer is nonzero.
        if (!rnc(self, @null))
        {
            isNotNull = 1;
        }
        else 
        {
            isNotNull = 0;
        }
        bool result = isNotNull != 0;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rlv(at* self)
    {
        int isSet;
        // The first 8 bytes of the wrapper are read as the held pointer, and the result is true
        // when it is nonzero; rlx below does the same for au.
        if (*(long*)self != 0L)
        {
            isSet = 1;
        }
        else 
        {
            isSet = 0;
        }
        bool result = isSet != 0;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rlw(at* self, int @null)
    {
        int isNotNull;
        // Same as rlu, but checked through rnd for the at wrapper.
        if (!rnd(self, @null))
        {
            isNotNull = 1;
        }
        else 
        {
            isNotNull = 0;
        }
        bool result = isNotNull != 0;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rlx(au* self)
    {
        int isSet;
        if (*(long*)self != 0L)
        {
            isSet = 1;
        }
        else 
        {
            isSet = 0;
        }
        bool result = isSet != 0;
        return result;
    }
    internal static unsafe av* rly(av* self, int @null)
    {
        *(long*)self = 0L;
        if (@null != 0)
        {
            _com_issue_error(-2147467261);
        }
        av* result = self;
        return result;
    }
    internal static unsafe av* rly(av* self, MSXML2.IXMLDOMAttribute* pInterface, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)] bool fAddRef)
    {
        *(MSXML2.IXMLDOMAttribute**)self = pInterface;
        // The interface pointer is stored without a null check, and rng runs on the wrapper only
        // when fAddRef is true.
        if (fAddRef)
        {
            rng(self);
        }
        return self;
    }
    internal static unsafe av* rlz(av* self, av* cp)
    {
        // The raw 8-byte pointer value held by cp is passed to rne, which decides what self ends
        // up holding.
        av* result = rne(self, *(long*)cp);
        return result;
    }
    internal static unsafe void Destruct(av* self)
    {
        rnf(self);
    }
    internal static unsafe MSXML2.IXMLDOMAttribute* rmb(av* self)
    {
        // rmb returns the held pointer as it is, null included; Dereference below is the checked
        // form and raises a COM error first when the pointer is zero.
        MSXML2.IXMLDOMAttribute* result = *(MSXML2.IXMLDOMAttribute**)self;
        return result;
    }
    internal static unsafe MSXML2.IXMLDOMAttribute* Dereference(av* self)
    {
        if (*(long*)self == 0L)
        {
            _com_issue_error(-2147467261);
        }
        MSXML2.IXMLDOMAttribute* result = *(MSXML2.IXMLDOMAttribute**)self;
        return result;
    }
    internal static unsafe MSXML2.IXMLDOMElement* rmd(aw* self)
    {
        // rmd reads the element pointer the same unchecked way.
        MSXML2.IXMLDOMElement* result = *(MSXML2.IXMLDOMElement**)self;
        return result;
    }
    internal static unsafe std.bb.iterator* Begin(std.bb* self, std.bb.iterator* retval)
    {
        // The start position is the pointer-sized value read from what rnj returns for the
        // container; self is passed along with it into the iterator.
        Construct(retval, *(long*)rnj(self), self);
        std.bb.iterator* result = retval;
        return result;
    }
    internal static unsafe std.ba.iterator* DefaultConstruct(std.ba.iterator* self)
    {
        // Both iterator forms share the const_iterator default construction.
        DefaultConstruct((std.ba.const_iterator*)self);
        return self;
    }
    internal static unsafe _WIN32_FIND_DATAA* Dereference(std.qn.qp* self)
    {
        // rnz reads the find-data record through the const form of the iterator.
        _WIN32_FIND_DATAA* result = rnz((std.qn.qo*)self);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool NotEqual(std.qn.qo* self, std.qn.qo* _Right)
    {
        int isDifferent;
        // NotEqual is the exact negation of Equal, so for the same pair the two never agree.
        if (!Equal(self, _Right))
        {
            isDifferent = 1;
        }
        else 
        {
            isDifferent = 0;
        }
        bool result = isDifferent != 0;
        return result;
    }
    internal static unsafe void Destruct(std.qr* self)
    {
        // Destruction runs down the chain qr, qs, qt and ends in the qu Destruct.
        Destruct((std.qs*)self);
    }
    internal static unsafe void Destruct(std.qs* self)
    {
        Destruct((std.qt*)self);
    }
    internal static unsafe void Destruct(std.qt* self)
    {
        Destruct((std.qu*)self);
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rnc(aq* self, int @null)
    {
        // The argument check comes first, so a nonzero @null raises a COM error before the stored
        // pointer is read. Otherwise the result is true when the stored pointer is zero.
        if (@null != 0)
        {
            _com_issue_error(-2147467261);
        }
        int isNull;
        if (*(long*)self == 0L)
        {
            isNull = 1;
        }
        else 
        {
            isNull = 0;
        }
        bool result = isNull != 0;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool rnd(at* self, int @null)
    {
        // Same as rnc, for the at wrapper.
        if (@null != 0)
        {
            _com_issue_error(-2147467261);
        }
        int isNull;
        if (*(long*)self == 0L)
        {
            isNull = 1;
        }
        else 
        {
            isNull = 0;
        }
        bool result = isNull != 0;
        return result;
    }
    internal static unsafe std.bb.iterator* rmi(std.bb.iterator* self)
    {
        // rol works through the const form; this method returns the mutable iterator self rather
        // than rol's result.
        rol((std.bb.const_iterator*)self);
        std.bb.iterator* result = self;
        return result;
    }
    internal static unsafe std.bj* rnq(std.ev* self, std.bj* retval)
    {
        // retval is returned as it came in; nothing is written to it and self is not read.
        std.bj* result = retval;
        return result;
    }
    internal static unsafe std.qt._Node** NextNodeRef(std.qt._Node* _Pnode)
    {
        // The cast means the next-node link sits in the node's first 8 bytes, so the node address
        // is also the address of its link.
        std.qt._Node** result = (std.qt._Node**)_Pnode;
        return result;
    }
    internal static unsafe std.qq* DefaultConstruct(std.qq* self)
    {
        // DefaultConstruct and CopyConstruct for std.qq do nothing, and neither do the copy
        // constructors for qw, qv and bs below.
        return self;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.qq* CopyConstruct(std.qq* self, std.qq* other)
    {
        return self;
    }
    internal static unsafe std.qn.qp* Construct(std.qn.qp* self, std.qt._Node* _Pnode, std.qn* _Plist)
    {
        // rov is given the node and the owning list through the const base.
        rov((std.qn.qo*)self, _Pnode, _Plist);
        return self;
    }
    internal static unsafe std.qn.qp* rmu(std.qn.qp* self)
    {
        row((std.qn.qo*)self);
        std.qn.qp* result = self;
        return result;
    }
    internal static unsafe std.qm* rob(std.qm* self, IndexItemPropertyContainer** _Ptr, std._Container_base_aux* _Pvector)
    {
        // roy receives the element pointer and the owning vector through the std.ql view.
        roy((std.ql*)self, _Ptr, _Pvector);
        return self;
    }
    internal static unsafe void Deallocate(std.bf* self, IndexItemPropertyContainer** _Ptr, ulong __unnamed001)
    {
        // The count is ignored; the block is released with delete whatever size was asked for.
        delete((void*)_Ptr);
    }
    internal static unsafe IndexItemPropertyContainer** Allocate(std.bf* self, ulong _Count)
    {
        // rpm receives the element count and a zero second argument.
        IndexItemPropertyContainer** result = rpm(_Count, 0L);
        return result;
    }
    internal static unsafe std.bb.const_iterator* rol(std.bb.const_iterator* self)
    {
        rpd(self);
        std.bb.const_iterator* result = self;
        return result;
    }
    internal static unsafe void Deallocate(std.qv* self, std.qt._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }
    internal static unsafe std.qt._Node* Allocate(std.qv* self, ulong _Count)
    {
        // Node storage comes from rpq with the same count-and-zero call shape.
        std.qt._Node* result = rpq(_Count, 0L);
        return result;
    }
    internal static unsafe void ConstructNodePointer(std.qw* self, std.qt._Node** _Ptr, std.qt._Node** _Val)
    {
        ConstructNodePointer(_Ptr, _Val);
    }
    internal static unsafe void DestroyNodePointer(std.qw* self, std.qt._Node** _Ptr)
    {
        // The static DestroyNodePointer has an empty body, so destroying a node pointer changes
        // nothing.
        DestroyNodePointer(_Ptr);
    }
    internal static unsafe std.qm* rox(std.qm* self, long _Off)
    {
        // rpg receives the offset through the std.ql view, and self is returned so the call can be
        // chained.
        rpg((std.ql*)self, _Off);
        std.qm* result = self;
        return result;
    }
    internal static unsafe std.qx* DefaultConstruct(std.qx* self)
    {
        // qx through qz, and qy through ra, both end in _Iterator_base_aux default construction.
        DefaultConstruct((std.qz*)self);
        return self;
    }
    internal static unsafe std.qy* DefaultConstruct(std.qy* self)
    {
        DefaultConstruct((std.ra*)self);
        return self;
    }
    internal static unsafe std.qz* DefaultConstruct(std.qz* self)
    {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }
    internal static unsafe std.ra* DefaultConstruct(std.ra* self)
    {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }
    internal static unsafe void DestroyNode(std.qv* self, std.qt._Node* _Ptr)
    {
        // The static DestroyNode is empty, so no per-node cleanup happens here.
        DestroyNode(_Ptr);
    }
    internal static unsafe std.bo._Node* TreeMin(std.bo._Node* _Pnode)
    {
        // Walks to the first node whose flag read through NilFlag is nonzero, using the link from
        // NextNodeRef at each step. The loop ends only if such a node is reached.
        while (*NilFlag(*(long*)LeftNodeRef(_Pnode)) == 0)
        {
            // Each step replaces the node with the pointer stored in the slot LeftNodeRef returns,
            // so the walk follows that one link until the flag test stops it.
            _Pnode = *(std.bo._Node**)LeftNodeRef(_Pnode);
        }
        std.bo._Node* result = _Pnode;
        return result;
    }
    internal static unsafe std.qw* CopyConstruct(std.qw* self, std.qq* other)
    {
        return self;
    }
    internal static unsafe void ConstructNodePointer(std.qt._Node** _Ptr, std.qt._Node** _Val)
    {
        std.qt._Node** slot;
        void* place = (void*)_Ptr;
        // Same placement pattern as the StoreCopyTransactionData Construct: nothing is allocated,
        // and the 8-byte link is copied only when a slot comes back.
        slot = (std.qt._Node**)@new(8ul, place);
        if (slot != null)
        {
            *(long*)slot = *(long*)_Val;
        }
    }
    internal static unsafe void DestroyNodePointer(std.qt._Node** _Ptr)
    {
    }
    internal static unsafe std.qv* CopyConstruct(std.qv* self, std.qq* other)
    {
        return self;
    }
    internal static unsafe void DestroyNode(std.qt._Node* _Ptr)
    {
    }
    internal static unsafe std.bs* CopyConstruct(std.bs* self, std.qq* other)
    {
        return self;
    }
    internal static unsafe IndexItemPropertyContainer** rpx(IndexItemPropertyContainer*** _It)
    {
        IndexItemPropertyContainer** result;
        std._Unchanged_checked_iterator_base_type_tag tag = default;
        // The tag-free overload builds a default tag and calls the two-argument form, which simply
        // dereferences _It once.
        result = rpx(_It, tag);
        return result;
    }
    internal static unsafe std.random_access_iterator_tag* rpz(std.random_access_iterator_tag* self, IndexItemPropertyContainer*** first, IndexItemPropertyContainer*** last)
    {
        // Tag helpers such as this one and rqi return self or a default tag and never read their
        // iterator arguments.
        std.random_access_iterator_tag* result = self;
        return result;
    }
    internal static unsafe std._Undefined_move_tag rqa(IndexItemPropertyContainer*** iterator)
    {
        std._Undefined_move_tag result, tag = default;
        result = tag;
        return result;
    }
    internal static unsafe std._Scalar_ptr_iterator_tag rqc(IndexItemPropertyContainer*** first, IndexItemPropertyContainer*** last)
    {
        std._Scalar_ptr_iterator_tag result, tag = default;
        result = tag;
        return result;
    }
    /// <summary>
    /// rpn has an empty body, so the range and the allocator are not touched.
    /// </summary>
    internal static unsafe void rpn(IndexItemPropertyContainer** _First, IndexItemPropertyContainer** _Last, std.bf* _Al, std._Scalar_ptr_iterator_tag __unnamed003)
    {
    }
    internal static unsafe void rqd(IndexItemPropertyContainer** _First, ulong _Count, IndexItemPropertyContainer** _Val, std.bf* __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        // Only the start, count and value reach rqg; the allocator and tag arguments are dropped.
        rqg(_First, _Count, _Val);
    }
    internal static unsafe IndexItemPropertyContainer** rqe(IndexItemPropertyContainer** _First, IndexItemPropertyContainer** _Last, IndexItemPropertyContainer** _Dest, std.bf* _Al, std._Undefined_move_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        // Only the three pointers and the allocator reach rqh; the tag arguments are dropped.
        IndexItemPropertyContainer** result = rqh(_First, _Last, _Dest, _Al);
        return result;
    }
    internal static unsafe IndexItemPropertyContainer** rpx(IndexItemPropertyContainer*** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001)
    {
        IndexItemPropertyContainer** result = *_It;
        return result;
    }
    internal static unsafe std.random_access_iterator_tag* rqi(std.random_access_iterator_tag* self, IndexItemPropertyContainer*** iterator)
    {
        std.random_access_iterator_tag* result = self;
        return result;
    }
    internal static unsafe int StoreItem_GetProperty_Ex(sbyte* ItemName, void** ItemValue, int* ItemSize, IndexItem* StoreIndexItem, int* Encoding)
    {
        int result;
        // A non-null StoreIndexItem sends the lookup to the index item, which is also given
        // Encoding. A null one falls back to StoreItem_GetProperty, which never receives Encoding,
        // so *Encoding is not written on that path.
        if (StoreIndexItem != null)
        {
            result = StoreIndex_GetItemPropertyItem_Ex(StoreIndexItem, ItemName, ItemValue, ItemSize, Encoding);
        }
        else 
        {
            result = StoreItem_GetProperty(ItemName, ItemValue, ItemSize);
        }
        return result;
    }
    internal static unsafe int StoreItem_SetProperty_Ex(sbyte* ItemKey, sbyte* ItemName, void* ItemValue, IndexItem* StoreIndexItem)
    {
        int result;
        // Same split as the getter: with an index item, the key, name and value go to
        // StoreIndex_SetItemPropertyItem; without one, they go to StoreItem_SetProperty.
        if (StoreIndexItem != null)
        {
            result = StoreIndex_SetItemPropertyItem(StoreIndexItem, ItemKey, ItemName, ItemValue);
        }
        else 
        {
            result = StoreItem_SetProperty(ItemKey, ItemName, ItemValue);
        }
        return result;
    }
    internal static unsafe int StoreItem_FreeProperty_Ex(void* ItemValue, IndexItem* StoreIndexItem)
    {
        int result;
        // With an index item the value is freed right here; without one, StoreItem_FreeProperty
        // does the same. Both paths give 1 for a freed value and 0 for a null value.
        if (StoreIndexItem != null)
        {
            if (ItemValue != null)
            {
                free(ItemValue);
                ItemValue = null;
                result = 1;
            }
            else 
            {
                result = 0;
            }
        }
        else 
        {
            result = StoreItem_FreeProperty(ItemValue);
        }
        return result;
    }
    internal static unsafe long rql(long* _Time)
    {
        // _time64 returns the current calendar time and also stores it through _Time when that
        // pointer is not null.
        long result = _time64(_Time);
        return result;
    }
    internal static unsafe std.aj* rqm(std.lh* self)
    {
        // rqm reads through the std.ld view and returns the std.aj pointer it gets.
        std.aj* result = rqp((std.ld*)self);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool NotEqual(std.ld* self, std.ld* _Right)
    {
        int isDifferent;
        if (!Equal(self, _Right))
        {
            isDifferent = 1;
        }
        else 
        {
            isDifferent = 0;
        }
        bool result = isDifferent != 0;
        return result;
    }
    internal static unsafe std.lh* rqn(std.lh* self)
    {
        // rqr works on the std.ld view, and self is returned so the call can be chained.
        rqr((std.ld*)self);
        std.lh* result = self;
        return result;
    }
    internal static unsafe int rqs(int _Value, a.cb* _Dest, int _Radix)
    {
        // The destination is treated as 1024 bytes; _ltoa_s returns 0 on success and an error code
        // when the digits do not fit.
        int result = _ltoa_s(_Value, (sbyte*)_Dest, 1024ul, _Radix);
        return result;
    }
    internal static unsafe StoreIndexLock* rqt(StoreIndexLock* self)
    {
        *(int*)self = StoreFolder_Lock();
        return self;
    }
    internal static unsafe void rqu(StoreIndexLock* self)
    {
        // Only a stored value of exactly 1 leads to StoreFolder_UnLock; any other stored result
        // gets no unlock call.
        if (*(int*)self == 1)
        {
            StoreFolder_UnLock();
        }
    }
    /// <summary>
    /// The release that the _Ex form hands a value to when it has no store index item: the value
    /// is freed here, and 1 means something was freed. A null value gives 0.
    /// </summary>
    internal static unsafe int StoreItem_FreeProperty(void* ItemValue)
    {
        int result;
        if (ItemValue != null)
        {
            free(ItemValue);
            result = 1;
        }
        else 
        {
            result = 0;
        }
        return result;
    }
    internal static unsafe int StoreFolder_InsertItem(STOREINDEXTYPE* StoreIndex, sbyte* IndexItemKey, int LoadMode)
    {
        int result = Lib_StoreIndex_InsertItem(StoreIndex, IndexItemKey, LoadMode);
        return result;
    }
    internal static unsafe void MarshalString(string s, std.aj* os)
    {
        sbyte* chars;
        nint pointer;
        // StringToHGlobalAnsi makes an unmanaged ANSI copy of s. ruh reads that copy, and it is
        // freed right after, so os must not keep the pointer.
        System.IntPtr handle = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(s);
        chars = (sbyte*)handle.ToPointer();
        ruh(os, chars);
        pointer = new System.IntPtr((void*)chars);
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pointer);
    }
    internal static unsafe int rqz(PerSeatLicensingManager* self, std.aj* postoffice, std.aj* mailbox)
    {
        // This overload always passes false as the fourth argument of the four-argument rqz.
        int result = rqz(self, postoffice, mailbox, false);
        return result;
    }
    internal static unsafe int GetMessageTextFieldByName(uint MessageEntry, sbyte* FieldName, sbyte* ReturnBuffer)
    {
        int result = 1;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static bool rrf()
    {
        int dllMainReasonSet;
        // A dllmain reason of uint.MaxValue counts as unset and makes rrf return true at once. A
        // set vcclrit reason also gives true.
        if (__native_dllmain_reason == uint.MaxValue)
        {
            dllMainReasonSet = 0;
        }
        else 
        {
            dllMainReasonSet = 1;
        }
        if ((byte)dllMainReasonSet == 0)
        {
            return true;
        }
        int vcclritReasonSet;
        if (__native_vcclrit_reason == uint.MaxValue)
        {
            vcclritReasonSet = 0;
        }
        else 
        {
            vcclritReasonSet = 1;
        }
        if ((byte)vcclritReasonSet != 0)
        {
            return true;
        }
        int result;
        // Past both checks, the result is true only when the dllmain reason is neither 0 nor 1.
        // For example, dllmain reason 1 with the vcclrit reason unset gives false.
        if ((byte)(__native_dllmain_reason == 1u ? 1 : 0) == 0 && (byte)(__native_dllmain_reason == 0u ? 1 : 0) == 0)
        {
            result = 1;
        }
        else 
        {
            result = 0;
        }
        return (byte)result != 0;
    }
    internal static unsafe int rrg(void* cookie)
    {
        System.GC.KeepAlive((object)int.MaxValue);
        return 0;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static bool rrj()
    {
        int result;
        // && binds tighter than ||, so this is true when rrh holds and pdx is false, or when rri
        // holds, pea is false and the startup state is still __uninitialized.
        if (rrh() && !pdx || rri() && !pea && __native_startup_state == __enative_startup_state.__uninitialized)
        {
            result = 1;
        }
        else 
        {
            result = 0;
        }
        return (byte)result != 0;
    }
    internal static void rrl()
    {
        // rrl, rrm and rrn, and the four Progress resets below, each put one static back to zero
        // or false.
        pdv = 0;
    }
    internal static void rrm()
    {
        pdt = 0;
    }
    internal static void rrn()
    {
        pdk = false;
    }
    internal static void rro()
    {
        pdi = (b.Progress.State)0;
    }
    internal static void rrp()
    {
        pdq = (b.Progress.State)0;
    }
    internal static void rrq()
    {
        pdy = (b.Progress.State)0;
    }
    internal static void rrr()
    {
        pdn = (b.Progress.State)0;
    }
    internal static unsafe void rrt(b.LanguageSupport* self)
    {
        // The message text is handed to rsj before rrk runs.
        rsj((rg*)self, "The C++ module failed to load while attempting to initialize the default appdomain.\n");
        rrk();
    }
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void rrx(b.LanguageSupport* self)
    {
        rsj((rg*)self, "The C++ module failed to load during registration for the unload events.\n");
        // rsc is registered as an EventHandler through sbf after its message is set.
        sbf(new System.EventHandler(rsc));
    }
    internal static void rrz()
    {
        // rrz is the shared path to the app-exit callback, and rsd uses it.
        _app_exit_callback();
    }
    internal static unsafe int rsa(void* cookie)
    {
        // pdx is cleared here and pea at the end. _cexit runs, and the startup state goes back to
        // __uninitialized, only when pee was set; pee is then cleared.
        _exit_callback();
        pdx = false;
        if (pee)
        {
            _cexit();
            __native_startup_state = __enative_startup_state.__uninitialized;
            pee = false;
        }
        pea = false;
        return 0;
    }
    [System.Runtime.ConstrainedExecution.PrePrepareMethod]
    [System.Runtime.ConstrainedExecution.ReliabilityContract(System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, System.Runtime.ConstrainedExecution.Cer.Success)]
    internal static void rsc(object source, System.EventArgs arguments)
    {
        // Nothing happens while pdv is 0. Interlocked.Exchange lets only the first caller that
        // finds pdt at 0 go on, so the exit work runs once even if the handler fires again.
        if (pdv != 0 && System.Threading.Interlocked.Exchange(ref pdt, 1) == 0)
        {
            // peb is decremented here and incremented in rse; rsb runs only for the caller that
            // brings it to zero, and only after the exit callback.
            bool lastReference = System.Threading.Interlocked.Decrement(ref peb) == 0;
            _app_exit_callback();
            if ((byte)(lastReference ? 1 : 0) != 0)
            {
                rsb();
            }
        }
    }
    [System.Diagnostics.DebuggerStepThrough]
    [System.Runtime.ConstrainedExecution.ReliabilityContract(System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, System.Runtime.ConstrainedExecution.Cer.Success)]
    internal static unsafe void rsd(b.LanguageSupport* self, System.Exception innerException)
    {
        try
        {
            // This undoes the increment from rse. A failure in the exit steps goes to sbe with
            // innerException, together with the thrown Exception, or with null when the thrown
            // object is not an Exception.
            bool lastReference = (byte)(System.Threading.Interlocked.Decrement(ref peb) == 0 ? 1 : 0) != 0;
            rrz();
            if (lastReference)
            {
                rsb();
            }
        }
        catch (System.Exception exception)
        {
            sbe(innerException, exception);
        }
        catch
        {
            sbe(innerException, null);
        }
    }
    [System.Diagnostics.DebuggerStepThrough]
    [System.Runtime.ConstrainedExecution.ReliabilityContract(System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, System.Runtime.ConstrainedExecution.Cer.Success)]
    internal static unsafe void rse(b.LanguageSupport* self)
    {
        bool incremented = false;
        System.Runtime.CompilerServices.RuntimeHelpers.PrepareConstrainedRegions();
        try
        {
            rsj((rg*)self, "The C++ module failed to load.\n");
            System.Runtime.CompilerServices.RuntimeHelpers.PrepareConstrainedRegions();
            try
            {
            }
            finally
            { 
                // Doing the increment in the finally block of a constrained region keeps an
                // asynchronous exception from cutting it off, so incremented matches whether peb
                // really went up.
                System.Threading.Interlocked.Increment(ref peb);
                incremented = true;
            }
            rry(self);
        }
        catch (System.Exception exception)
        {
            // rsd runs only when the increment happened, so peb is not decremented for an
            // increment that never took place. sbc then receives rsk's value and the exception.
            if (incremented)
            {
                rsd(self, exception);
            }
            sbc(rsk((rg*)self), exception);
        }
        catch
        {
            if (incremented)
            {
                rsd(self, null);
            }
            sbc(rsk((rg*)self), (System.Exception)null);
        }
    }
    internal static unsafe b.LanguageSupport* DefaultConstruct(b.LanguageSupport* self)
    {
        // Construction and destruction of LanguageSupport both work through its rg view.
        rsh((rg*)self);
        return self;
    }
    internal static unsafe void Destruct(b.LanguageSupport* self)
    {
        Destruct((rg*)self);
    }
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe rg* rsh(rg* self)
    {
        // A GCHandle with a null target is allocated, and its pointer value is stored in the first
        // 8 bytes of self.
        System.IntPtr handle = (nint)System.Runtime.InteropServices.GCHandle.Alloc(null);
        *(long*)self = (long)handle.ToPointer();
        return self;
    }
}

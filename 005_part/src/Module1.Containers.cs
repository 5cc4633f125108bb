internal partial class Module1 {
    /// <summary>
    /// No field of other is read; self comes back unchanged, so the type has no state to copy.
    /// </summary>
    internal static unsafe std.gd* CopyConstruct(std.gd* self, std.gb* other) {
        return self;
    }
    /// <summary>
    /// Places one 8-byte slot at _Ptr and copies into it the node pointer held in *_Val. Afterwards
    /// *_Ptr and *_Val name the same node; the node itself is not copied.
    /// </summary>
    internal static unsafe void ConstructNodePointer(std.fy._Node** _Ptr, std.fy._Node** _Val) {
        std.fy._Node** slot, constructed;
        void* place = (void*)_Ptr;
        slot = (std.fy._Node**)@new(8ul, place);
        // When @new gives back null, nothing is written and the slot keeps whatever it held.
        if (slot != null) {
            *(long*)slot = *(long*)_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe std.bs* CopyConstruct(std.bs* self, std.gb* other) {
        return self;
    }
    /// <summary>
    /// Bit 0 of flags decides whether the memory is freed after the destructor runs. With 0 the
    /// object is torn down but its storage stays allocated for a separate release.
    /// </summary>
    internal static unsafe void* DeletingDestruct(std.fy._Node* self, uint flags) {
        Destruct(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        // The returned address is the old one even when it was just deleted, so a caller that
        // passes bit 0 must not dereference it.
        void* result = (void*)self;
        return result;
    }
    /// <summary>
    /// Produces a tag value with nothing in it; the iterator passed in is never read.
    /// </summary>
    internal static unsafe std.bidirectional_iterator_tag* CopyConstruct(std.bidirectional_iterator_tag* self, std.ac.ad* other) {
        std.bidirectional_iterator_tag* result = self;
        return result;
    }
    /// <summary>
    /// Adds no logic of its own: the result is exactly what stc returns for the same string and
    /// character.
    /// </summary>
    internal static unsafe sbyte* strrchr(sbyte* _Str, int _Ch) {
        sbyte* result = stc(_Str, _Ch);
        return result;
    }
    /// <summary>
    /// Teardown is the std.aj destructor applied to the same address. This relies on the entry
    /// starting with the std.aj layout.
    /// </summary>
    internal static unsafe void Destruct(ShareAccessControlEntry* self) {
        Destruct((std.aj*)self);
    }
    internal static unsafe void* DeletingDestruct(FolderListingInformation* self, uint flags) {
        Destruct(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    /// <summary>
    /// Forwards to the std.gt destructor. These one-line Destruct overloads form chains, each
    /// viewing the object as the next base layout until a Destruct with real work is reached.
    /// </summary>
    internal static unsafe void Destruct(std.gv* self) {
        Destruct((std.gt*)self);
    }
    /// <summary>
    /// The iterator is read through its std.gq.gr view, so both iterator kinds must share one
    /// layout. The result points to a stored FolderListingInformation pointer.
    /// </summary>
    internal static unsafe FolderListingInformation** Dereference(std.gq.gs* self) {
        FolderListingInformation** result = pvi((std.gq.gr*)self);
        return result;
    }
    /// <summary>
    /// The answer is the negation of Equal on the same two iterators. The U1 marshalling makes the
    /// bool cross native boundaries as a single byte.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool NotEqual(std.gq.gr* self, std.gq.gr* _Right) {
        int flag;
        if (!Equal(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    /// <summary>
    /// retval is caller-owned storage that is filled in and returned, so no iterator is allocated.
    /// The start node is the one held in the slot pvn returns for the list.
    /// </summary>
    internal static unsafe std.gt.iterator* Begin(std.gt* self, std.gt.iterator* retval) {
        Construct(retval, *pvn(self), self);
        std.gt.iterator* result = retval;
        return result;
    }
    /// <summary>
    /// The element address comes from Dereference on the same iterator, unchanged.
    /// </summary>
    internal static unsafe ShareAccessControlEntry* pun(std.gt.iterator* self) {
        ShareAccessControlEntry* result = Dereference(self);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool NotEqual(std.gt.const_iterator* self, std.gt.const_iterator* _Right) {
        int flag;
        if (!Equal(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    /// <summary>
    /// Walks std.gz, std.hb and std.he in turn. Each hop only recasts the pointer and defers to the
    /// next, so the types must nest in that order.
    /// </summary>
    internal static unsafe void Destruct(std.gx* self) {
        Destruct((std.gz*)self);
    }
    /// <summary>
    /// Starts the chain through std.ha, std.hc and std.hd down to std.hh.
    /// </summary>
    internal static unsafe void Destruct(std.gy* self) {
        Destruct((std.ha*)self);
    }
    internal static unsafe void Destruct(std.gz* self) {
        Destruct((std.hb*)self);
    }
    internal static unsafe void Destruct(std.ha* self) {
        Destruct((std.hc*)self);
    }
    internal static unsafe void Destruct(std.hb* self) {
        Destruct((std.he*)self);
    }
    internal static unsafe void Destruct(std.hc* self) {
        Destruct((std.hd*)self);
    }
    internal static unsafe void Destruct(std.hd* self) {
        Destruct((std.hh*)self);
    }
    /// <summary>
    /// The next link is the node's first field. Reinterpreting the node address as a
    /// pointer-to-pointer therefore gives the address of that link, and reordering the node's
    /// fields would break it.
    /// </summary>
    internal static unsafe std.hb._Node** NextNodeRef(std.hb._Node* _Pnode) {
        std.hb._Node** result = (std.hb._Node**)_Pnode;
        return result;
    }
    /// <summary>
    /// Nothing is initialised because the type has no fields that need a value.
    /// </summary>
    internal static unsafe std.gw* DefaultConstruct(std.gw* self) {
        return self;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.gw* CopyConstruct(std.gw* self, std.gw* other) {
        return self;
    }
    /// <summary>
    /// The count argument is ignored; the whole block is released with one delete whatever size was
    /// requested.
    /// </summary>
    internal static unsafe void Deallocate(std.hf* self, std.hb._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    /// <summary>
    /// Delegates to the single-argument DestroyNode, which for this node kind has an empty body.
    /// Only Deallocate ends the node's storage.
    /// </summary>
    internal static unsafe void DestroyNode(std.hf* self, std.hb._Node* _Ptr) {
        DestroyNode(_Ptr);
    }
    /// <summary>
    /// Setup is delegated to pwa on the std.gq.gr view of self, with the node and its owning list.
    /// </summary>
    internal static unsafe std.gq.gs* Construct(std.gq.gs* self, std.hb._Node* _Pnode, std.gq* _Plist) {
        pwa((std.gq.gr*)self, _Pnode, _Plist);
        return self;
    }
    internal static unsafe std.hg* DefaultConstruct(std.hg* self) {
        return self;
    }
    /// <summary>
    /// The node and owning list are recorded by pwj through the const_iterator view, so the mutable
    /// and const iterators must share their layout.
    /// </summary>
    internal static unsafe std.gt.iterator* Construct(std.gt.iterator* self, std.hc._Node* _Pnode, std.gt* _Plist) {
        pwj((std.gt.const_iterator*)self, _Pnode, _Plist);
        return self;
    }
    internal static unsafe ShareAccessControlEntry* Dereference(std.gt.iterator* self) {
        ShareAccessControlEntry* result = pwk((std.gt.const_iterator*)self);
        return result;
    }
    /// <summary>
    /// Forwards to pwl on the const view and returns self, so calls can be chained on the same
    /// iterator.
    /// </summary>
    internal static unsafe std.gt.iterator* puo(std.gt.iterator* self) {
        pwl((std.gt.const_iterator*)self);
        std.gt.iterator* result = self;
        return result;
    }
    /// <summary>
    /// Passes the element count straight to pxw with a null second argument; any failure behaviour
    /// is pxw's.
    /// </summary>
    internal static unsafe std.hb._Node* Allocate(std.hf* self, ulong _Count) {
        std.hb._Node* result = pxw(_Count, null);
        return result;
    }
    /// <summary>
    /// The allocator argument plays no part; the slot is built by the free-standing overload.
    /// </summary>
    internal static unsafe void ConstructNodePointer(std.hi* self, std.hb._Node** _Ptr, std.hb._Node** _Val) {
        ConstructNodePointer(_Ptr, _Val);
    }
    internal static unsafe void DestroyNodePointer(std.hi* self, std.hb._Node** _Ptr) {
        DestroyNodePointer(_Ptr);
    }
    /// <summary>
    /// As with NextNodeRef, the left child link sits at offset zero in the node, so a cast is
    /// enough to reach it.
    /// </summary>
    internal static unsafe std.hc._Node** LeftNodeRef(std.hc._Node* _Pnode) {
        std.hc._Node** result = (std.hc._Node**)_Pnode;
        return result;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.hg* CopyConstruct(std.hg* self, std.hg* other) {
        return self;
    }
    /// <summary>
    /// Frees with delete and ignores the count, pairing with Allocate, which asks pye for that
    /// count.
    /// </summary>
    internal static unsafe void Deallocate(std.hj* self, std.hc._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe void DestroyNodePointer(std.hk* self, std.hc._Node** _Ptr) {
        DestroyNodePointer(_Ptr);
    }
    /// <summary>
    /// Does its step through pwz in place and returns self for chaining.
    /// </summary>
    internal static unsafe std.gt.const_iterator* pwl(std.gt.const_iterator* self) {
        pwz(self);
        std.gt.const_iterator* result = self;
        return result;
    }
    /// <summary>
    /// Each iterator type here initialises only its base part: std.hl goes through std.hn to
    /// std._Iterator_base_aux, and std.hm goes through std.ho.
    /// </summary>
    internal static unsafe std.hl* DefaultConstruct(std.hl* self) {
        DefaultConstruct((std.hn*)self);
        return self;
    }
    internal static unsafe std.hm* DefaultConstruct(std.hm* self) {
        DefaultConstruct((std.ho*)self);
        return self;
    }
    internal static unsafe std.hn* DefaultConstruct(std.hn* self) {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }
    internal static unsafe std.ho* DefaultConstruct(std.ho* self) {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }
    /// <summary>
    /// Follows right links while the child is not flagged, so the result is the rightmost real node
    /// under _Pnode. Example: node 5 with right child 8, whose right child is flagged, gives 8; if
    /// 5's right child is already flagged, 5 itself comes back.
    /// </summary>
    internal static unsafe std.hc._Node* TreeMax(std.hc._Node* _Pnode) {
        // The flag tested is the child's, not _Pnode's, so _Pnode must be a real node whose links
        // can be read.
        while (*NilFlag(*RightNodeRef(_Pnode)) == 0) {
            _Pnode = *RightNodeRef(_Pnode);
        }
        std.hc._Node* result = _Pnode;
        return result;
    }
    /// <summary>
    /// Mirrors TreeMax along left links, giving the leftmost real node, or _Pnode itself when its
    /// left child is flagged.
    /// </summary>
    internal static unsafe std.hc._Node* TreeMin(std.hc._Node* _Pnode) {
        while (*NilFlag(*LeftNodeRef(_Pnode)) == 0) {
            _Pnode = *LeftNodeRef(_Pnode);
        }
        std.hc._Node* result = _Pnode;
        return result;
    }
    /// <summary>
    /// The request is forwarded to pye with the count and a null hint.
    /// </summary>
    internal static unsafe std.hc._Node* Allocate(std.hj* self, ulong _Count) {
        std.hc._Node* result = pye(_Count, null);
        return result;
    }
    internal static unsafe void DestroyNode(std.hj* self, std.hc._Node* _Ptr) {
        DestroyNode(_Ptr);
    }
    internal static unsafe void ConstructNodePointer(std.hk* self, std.hc._Node** _Ptr, std.hc._Node** _Val) {
        ConstructNodePointer(_Ptr, _Val);
    }
    /// <summary>
    /// The 260-byte bound is fixed, so _Dest must own at least 260 bytes. strcpy_s returns 0 on
    /// success and a nonzero error when the source plus its terminator does not fit, rather than
    /// writing past the end.
    /// </summary>
    internal static unsafe int CopyToBuffer(a.ce* _Dest, sbyte* _Source) {
        int result = strcpy_s((sbyte*)_Dest, 260ul, _Source);
        return result;
    }
    /// <summary>
    /// Nodes of this kind need no teardown, so the body is empty and freeing is left to Deallocate.
    /// </summary>
    internal static unsafe void DestroyNode(std.hb._Node* _Ptr) {
    }
    internal static unsafe std.hi* CopyConstruct(std.hi* self, std.gw* other) {
        return self;
    }
    /// <summary>
    /// Same placement pattern as the other overloads: an 8-byte pointer slot at _Ptr receives the
    /// value of *_Val.
    /// </summary>
    internal static unsafe void ConstructNodePointer(std.hb._Node** _Ptr, std.hb._Node** _Val) {
        std.hb._Node** slot, constructed;
        void* place = (void*)_Ptr;
        slot = (std.hb._Node**)@new(8ul, place);
        if (slot != null) {
            *(long*)slot = *(long*)_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    /// <summary>
    /// The slot holds a plain pointer with no destructor, so releasing it takes no work.
    /// </summary>
    internal static unsafe void DestroyNodePointer(std.hb._Node** _Ptr) {
    }
    internal static unsafe void DestroyNodePointer(std.hc._Node** _Ptr) {
    }
    internal static unsafe std.hf* CopyConstruct(std.hf* self, std.gw* other) {
        return self;
    }
    internal static unsafe std.hk* CopyConstruct(std.hk* self, std.hg* other) {
        return self;
    }
    internal static unsafe std.bs* CopyConstruct(std.bs* self, std.gw* other) {
        return self;
    }
    internal static unsafe std.hj* CopyConstruct(std.hj* self, std.hg* other) {
        return self;
    }
    /// <summary>
    /// Runs the node's destructor with flags 0, so the memory is kept and must still be released by
    /// the matching Deallocate.
    /// </summary>
    internal static unsafe void DestroyNode(std.hc._Node* _Ptr) {
        DeletingDestruct(_Ptr, 0u);
    }
    internal static unsafe void ConstructNodePointer(std.hc._Node** _Ptr, std.hc._Node** _Val) {
        std.hc._Node** slot, constructed;
        void* place = (void*)_Ptr;
        slot = (std.hc._Node**)@new(8ul, place);
        if (slot != null) {
            *(long*)slot = *(long*)_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe std.bs* CopyConstruct(std.bs* self, std.hg* other) {
        return self;
    }
    /// <summary>
    /// The destructor runs first, then delete only when bit 0 is set. DestroyNode(std.hc._Node*)
    /// passes 0, so on that path the node's memory outlives this call.
    /// </summary>
    internal static unsafe void* DeletingDestruct(std.hc._Node* self, uint flags) {
        Destruct(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    /// <summary>
    /// strcpy takes no size, so _Dest must already have room for the source and its terminator. The
    /// returned pointer is _Dest.
    /// </summary>
    internal static unsafe sbyte* __insecure_strcpy(sbyte* _Dest, sbyte* _Source) {
        sbyte* result = strcpy(_Dest, _Source);
        return result;
    }
    /// <summary>
    /// Only one level is dereferenced: text is copied into the buffer *_Dest points to, and *_Dest
    /// itself is left as it was.
    /// </summary>
    internal static unsafe sbyte* pyk(sbyte** _Dest, sbyte* _Source) {
        sbyte* result = __insecure_strcpy(*_Dest, _Source);
        return result;
    }
    /// <summary>
    /// strcat writes from the existing terminator in _Dest with no bound. The buffer must therefore
    /// hold both strings plus one terminator.
    /// </summary>
    internal static unsafe sbyte* __insecure_strcat(sbyte* _Dest, sbyte* _Source) {
        sbyte* result = strcat(_Dest, _Source);
        return result;
    }
    /// <summary>
    /// Appends to the buffer *_Dest names without moving that pointer; the return value is that
    /// buffer's start.
    /// </summary>
    internal static unsafe sbyte* pyl(sbyte** _Dest, sbyte* _Source) {
        sbyte* result = __insecure_strcat(*_Dest, _Source);
        return result;
    }
    /// <summary>
    /// Calls the ANSI FormatMessageA with the same arguments. The result is the number of
    /// characters stored, or 0 on failure, as that API defines.
    /// </summary>
    internal static unsafe uint FormatMessage(uint dwFlags, void* lpSource, uint dwMessageId, uint dwLanguageId, sbyte* lpBuffer, uint nSize, sbyte** Arguments) {
        uint result = FormatMessageA(dwFlags, lpSource, dwMessageId, dwLanguageId, lpBuffer, nSize, Arguments);
        return result;
    }
    /// <summary>
    /// Maps an int in the closed range -2147220992 to -2147155969 to its offset from the lower
    /// bound, and returns 0 for anything else. Example: -2147220900 gives 92, and the upper bound
    /// gives 65023, which still fits a ushort.
    /// </summary>
    internal static ushort pys(int hr) {
        int code;
        if (hr >= -2147220992 && hr <= -2147155969) {
            code = (ushort)(hr - -2147220992);
        } else {
            code = 0;
        }
        ushort result = (ushort)code;
        return result;
    }
    /// <summary>
    /// Reads the shared static dwIdleTimeOut at the moment of the call, so later writes to that
    /// field change what callers see.
    /// </summary>
    internal static uint GetIdleTimeout() {
        uint result = dwIdleTimeOut;
        return result;
    }
    internal static unsafe void Destruct(std.ie* self) {
        Destruct((std.ig*)self);
    }
    /// <summary>
    /// Same deleting pattern as the other overloads: always destruct, free only when flags bit 0 is
    /// set, and return the former address either way.
    /// </summary>
    internal static unsafe void* DeletingDestruct(IMAPNotificationQueue* self, uint flags) {
        Destruct(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe void* DeletingDestruct(STOREINDEXTYPE* self, uint flags) {
        Destruct(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    /// <summary>
    /// All shutdown work is done by SocketsServer_UnInit; nothing else is released here.
    /// </summary>
    internal static void UnInitListener() {
        SocketsServer_UnInit();
    }
    internal static unsafe std.ie* DefaultConstruct(std.ie* self) {
        DefaultConstruct((std.ig*)self);
        return self;
    }
    internal static unsafe void Destruct(std.ih* self) {
        Destruct((std.ii*)self);
    }
    internal static unsafe void Destruct(std.ii* self) {
        Destruct((std.ij*)self);
    }
    internal static unsafe std.ik* DefaultConstruct(std.ik* self) {
        return self;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.ik* CopyConstruct(std.ik* self, std.ik* other) {
        return self;
    }
    /// <summary>
    /// Elements are plain pointers, so the buffer is freed with delete and the count is not
    /// consulted.
    /// </summary>
    internal static unsafe void Deallocate(std.ik* self, ME_NOTIFICATION_TYPE** _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe void Deallocate(std.il* self, ME_NOTIFICATION_TYPE*** _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    /// <summary>
    /// The allocator is not used. Element destruction goes to the free-standing Destroy, which is
    /// empty for pointer elements.
    /// </summary>
    internal static unsafe void Destroy(std.il* self, ME_NOTIFICATION_TYPE*** _Ptr) {
        Destroy(_Ptr);
    }
    internal static unsafe void Destroy(std.ik* self, ME_NOTIFICATION_TYPE** _Ptr) {
        Destroy(_Ptr);
    }
    /// <summary>
    /// Stores _Ch through pzy and returns self for chaining.
    /// </summary>
    internal static unsafe std.im* pzo(std.im* self, sbyte _Ch) {
        pzy(self, _Ch);
        std.im* result = self;
        return result;
    }
    internal static unsafe void Destroy(ME_NOTIFICATION_TYPE*** _Ptr) {
    }
    internal static unsafe std.il* CopyConstruct(std.il* self, std.ik* other) {
        return self;
    }
    internal static unsafe void Destroy(ME_NOTIFICATION_TYPE** _Ptr) {
    }
    internal static unsafe std.bs* CopyConstruct(std.bs* self, std.ik* other) {
        return self;
    }
    /// <summary>
    /// The character goes into the first byte of self, overwriting what was there; no other byte
    /// changes.
    /// </summary>
    internal static unsafe std.im* pzy(std.im* self, sbyte _Ch) {
        *(sbyte*)self = _Ch;
        return self;
    }
    /// <summary>
    /// The path is passed as single-byte text, and the Win32 result, nonzero for success, is
    /// returned unchanged.
    /// </summary>
    internal static unsafe int DeleteFile(sbyte* lpFileName) {
        int result = DeleteFileA(lpFileName);
        return result;
    }
    /// <summary>
    /// With bFailIfExists nonzero, CopyFileA refuses to overwrite an existing target; zero allows
    /// the overwrite. The result is nonzero on success.
    /// </summary>
    internal static unsafe int CopyFile(sbyte* lpExistingFileName, sbyte* lpNewFileName, int bFailIfExists) {
        int result = CopyFileA(lpExistingFileName, lpNewFileName, bFailIfExists);
        return result;
    }
    /// <summary>
    /// MoveFileA moves or renames in one call; the result is nonzero on success and zero on
    /// failure.
    /// </summary>
    internal static unsafe int MoveFile(sbyte* lpExistingFileName, sbyte* lpNewFileName) {
        int result = MoveFileA(lpExistingFileName, lpNewFileName);
        return result;
    }
    internal static unsafe MESSAGEFLAGSTYPE* DefaultConstruct(MESSAGEFLAGSTYPE* self) {
        return self;
    }
    internal static unsafe void qab(MESSAGEFLAGSTYPE* self) {
    }
    /// <summary>
    /// The int from qaf is passed back unchanged, and CurrentIndex is handed on as given.
    /// </summary>
    internal static unsafe int qag(STOREINDEXMAP* self, STOREINDEXTYPE** CurrentIndex) {
        int result;
        int value = qaf(self, CurrentIndex);
        result = value;
        return result;
    }
    internal static unsafe void Destruct(std.fp* self) {
        Destruct((std.aj*)self);
    }
    /// <summary>
    /// Destruct(STOREINDEXMAPENTRY*) forwards to the STOREINDEXTYPE teardown, so that base teardown
    /// runs before any free.
    /// </summary>
    internal static unsafe void* DeletingDestruct(STOREINDEXMAPENTRY* self, uint flags) {
        Destruct(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe void Destruct(STOREINDEXMAPENTRY* self) {
        Destruct((STOREINDEXTYPE*)self);
    }
    internal static unsafe void* DeletingDestruct(StoreCopyTransactionData* self, uint flags) {
        Destruct(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    /// <summary>
    /// Both arguments are ignored, and 1 is returned on every call.
    /// </summary>
    internal static int GetServerResponse(int ResponseCode, int MessageNumber) {
        int result = 1;
        return result;
    }
    internal static unsafe PerSeatLicensingManager* DefaultConstruct(PerSeatLicensingManager* self) {
        // DefaultConstruct runs on the object as a base-type value, so the manager must begin with
        // that base layout.
        DefaultConstruct((std.aj*)self);
        return self;
    }
    /// <summary>
    /// Teardown is the std.aj destructor on the same object, matching how DefaultConstruct builds
    /// it.
    /// </summary>
    internal static unsafe void Destruct(PerSeatLicensingManager* self) {
        Destruct((std.aj*)self);
    }
    internal static unsafe void Destruct(std.js* self) {
        Destruct((std.jr*)self);
    }
    /// <summary>
    /// Forwards to qcq, which reads the element through the const_iterator view.
    /// </summary>
    internal static unsafe std.fp* qba(std.fo.iterator* self) {
        std.fp* result = qcq(self);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool NotEqual(std.fo.const_iterator* self, std.fo.const_iterator* _Right) {
        int flag;
        if (!Equal(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    internal static unsafe StoreCopyTransactionData** Dereference(std.jl.jn* self) {
        StoreCopyTransactionData** result = qda((std.jl.jm*)self);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool NotEqual(std.jl.jm* self, std.jl.jm* _Right) {
        int flag;
        if (!Equal(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool NotEqual(std.jo.jp* self, std.jo.jp* _Right) {
        int flag;
        if (!Equal(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    /// <summary>
    /// Chains through std.ka, std.kd and std.kh; each hop only recasts the pointer.
    /// </summary>
    internal static unsafe void Destruct(std.jv* self) {
        Destruct((std.ka*)self);
    }
    /// <summary>
    /// Chains through std.kb, std.ke and std.ki.
    /// </summary>
    internal static unsafe void Destruct(std.jx* self) {
        Destruct((std.kb*)self);
    }
    /// <summary>
    /// Chains through std.kc, std.kf and std.kg down to std.kj.
    /// </summary>
    internal static unsafe void Destruct(std.jy* self) {
        Destruct((std.kc*)self);
    }
    internal static unsafe void Destruct(std.jz* self) {
        Destruct((std.dx*)self);
    }
    internal static unsafe void Destruct(std.ka* self) {
        Destruct((std.kd*)self);
    }
    internal static unsafe void Destruct(std.kb* self) {
        Destruct((std.ke*)self);
    }
    internal static unsafe void Destruct(std.kc* self) {
        Destruct((std.kf*)self);
    }
    internal static unsafe void Destruct(std.kd* self) {
        Destruct((std.kh*)self);
    }
    internal static unsafe void Destruct(std.ke* self) {
        Destruct((std.ki*)self);
    }
    internal static unsafe void Destruct(std.kf* self) {
        Destruct((std.kg*)self);
    }
    internal static unsafe void Destruct(std.kg* self) {
        Destruct((std.kj*)self);
    }
    /// <summary>
    /// The key is the leading std.aj part of the node's stored value. qdv gives the value and
    /// AddressOf reinterprets its address, so the value type must start with std.aj.
    /// </summary>
    internal static unsafe std.aj* NodeKey(std.fx._Node* _Pnode) {
        std.aj* result = AddressOf(qdv(_Pnode));
        return result;
    }
    internal static unsafe std.fx._Node** LeftNodeRef(std.fx._Node* _Pnode) {
        std.fx._Node** result = (std.fx._Node**)_Pnode;
        return result;
    }
    /// <summary>
    /// Starts from the node held in the slot qea returns; retval is filled in place and returned.
    /// </summary>
    internal static unsafe std.fo.iterator* Begin(std.fo* self, std.fo.iterator* retval) {
        Construct(retval, *qea(self), self);
        std.fo.iterator* result = retval;
        return result;
    }
    /// <summary>
    /// The iterator wraps whatever node qdz returns for the key, so the outcome for a missing key
    /// rests on qdz.
    /// </summary>
    internal static unsafe std.fo.iterator* Find(std.fo* self, std.fo.iterator* retval, std.aj* _Keyval) {
        Construct(retval, qdz(self, _Keyval), self);
        std.fo.iterator* result = retval;
        return result;
    }
    /// <summary>
    /// qdy writes its result straight into retval, which is then returned to the caller.
    /// </summary>
    internal static unsafe std.ga* qcm(std.fo* self, std.ga* retval, std.aj* _Keyval) {
        qdy(self, retval, _Keyval);
        std.ga* result = retval;
        return result;
    }
    /// <summary>
    /// A cast only. It holds because std.fp begins with the std.aj layout, which its Destruct
    /// forwarding to std.aj also assumes.
    /// </summary>
    internal static unsafe std.aj* AddressOf(std.fp* _Val) {
        std.aj* result = (std.aj*)_Val;
        return result;
    }
    internal static unsafe std.fo.iterator* Construct(std.fo.iterator* self, std.fx._Node* _Pnode, std.fo* _Plist) {
        qef((std.fo.const_iterator*)self, _Pnode, _Plist);
        return self;
    }
    /// <summary>
    /// Reads the element through qeg on the const_iterator view of the same iterator.
    /// </summary>
    internal static unsafe std.fp* qcq(std.fo.iterator* self) {
        std.fp* result = qeg((std.fo.const_iterator*)self);
        return result;
    }
    internal static unsafe std.kd._Node** NextNodeRef(std.kd._Node* _Pnode) {
        std.kd._Node** result = (std.kd._Node**)_Pnode;
        return result;
    }
    internal static unsafe std.ju* DefaultConstruct(std.ju* self) {
        return self;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.ju* CopyConstruct(std.ju* self, std.ju* other) {
        return self;
    }
    /// <summary>
    /// Position and owning list are set by qeq on the std.jl.jm view.
    /// </summary>
    internal static unsafe std.jl.jn* Construct(std.jl.jn* self, std.kd._Node* _Pnode, std.jl* _Plist) {
        qeq((std.jl.jm*)self, _Pnode, _Plist);
        return self;
    }
    /// <summary>
    /// Steps through qer in place and returns the same iterator.
    /// </summary>
    internal static unsafe std.jl.jn* qbh(std.jl.jn* self) {
        qer((std.jl.jm*)self);
        std.jl.jn* result = self;
        return result;
    }
    internal static unsafe std.ke._Node** NextNodeRef(std.ke._Node* _Pnode) {
        std.ke._Node** result = (std.ke._Node**)_Pnode;
        return result;
    }
    internal static unsafe std.jw* DefaultConstruct(std.jw* self) {
        return self;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.jw* CopyConstruct(std.jw* self, std.jw* other) {
        return self;
    }
    internal static unsafe std.kk* DefaultConstruct(std.kk* self) {
        DefaultConstruct((std.kl*)self);
        return self;
    }
    internal static unsafe std.kl* DefaultConstruct(std.kl* self) {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }
    /// <summary>
    /// Frees a single element block; the count is not used.
    /// </summary>
    internal static unsafe void Deallocate(std.dw* self, std.aj* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe void Deallocate(std.gg* self, std.fx._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe void Deallocate(std.km* self, std.kd._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    /// <summary>
    /// The count goes to qhj with a null hint.
    /// </summary>
    internal static unsafe std.kd._Node* Allocate(std.km* self, ulong _Count) {
        std.kd._Node* result = qhj(_Count, null);
        return result;
    }
    internal static unsafe void ConstructNodePointer(std.kn* self, std.kd._Node** _Ptr, std.kd._Node** _Val) {
        ConstructNodePointer(_Ptr, _Val);
    }
    internal static unsafe void DestroyNodePointer(std.kn* self, std.kd._Node** _Ptr) {
        DestroyNodePointer(_Ptr);
    }
    internal static unsafe void Deallocate(std.ko* self, std.ke._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe std.ke._Node* Allocate(std.ko* self, ulong _Count) {
        std.ke._Node* result = qhn(_Count, null);
        return result;
    }
    internal static unsafe void ConstructNodePointer(std.kp* self, std.ke._Node** _Ptr, std.ke._Node** _Val) {
        ConstructNodePointer(_Ptr, _Val);
    }
    internal static unsafe void DestroyNodePointer(std.kp* self, std.ke._Node** _Ptr) {
        DestroyNodePointer(_Ptr);
    }
    internal static unsafe std.kf._Node** LeftNodeRef(std.kf._Node* _Pnode) {
        std.kf._Node** result = (std.kf._Node**)_Pnode;
        return result;
    }
    /// <summary>
    /// retval receives the node held at qgb's slot and the owning tree, and is returned for
    /// chaining.
    /// </summary>
    internal static unsafe std.jr.iterator* Begin(std.jr* self, std.jr.iterator* retval) {
        Construct(retval, *qgb(self), self);
        std.jr.iterator* result = retval;
        return result;
    }
    internal static unsafe void Deallocate(std.kq* self, std.kf._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe void DestroyNodePointer(std.kr* self, std.kf._Node** _Ptr) {
        DestroyNodePointer(_Ptr);
    }
    /// <summary>
    /// qdm records the node and list through the std.jo.jp view.
    /// </summary>
    internal static unsafe std.jo.jq* Construct(std.jo.jq* self, std.ke._Node* _Pnode, std.jo* _Plist) {
        qdm((std.jo.jp*)self, _Pnode, _Plist);
        return self;
    }
    internal static unsafe std.gi* DefaultConstruct(std.gi* self) {
        DefaultConstruct((std.gj*)self);
        return self;
    }
    internal static unsafe std.ks* DefaultConstruct(std.ks* self) {
        DefaultConstruct((std.kt*)self);
        return self;
    }
    internal static unsafe std.gj* DefaultConstruct(std.gj* self) {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }
    internal static unsafe std.kt* DefaultConstruct(std.kt* self) {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }
    /// <summary>
    /// Follows right links until the child's flag is set, giving the rightmost real node.
    /// </summary>
    internal static unsafe std.fx._Node* TreeMax(std.fx._Node* _Pnode) {
        while (*NilFlag(*RightNodeRef(_Pnode)) == 0) {
            _Pnode = *RightNodeRef(_Pnode);
        }
        std.fx._Node* result = _Pnode;
        return result;
    }
    internal static unsafe std.fx._Node* TreeMin(std.fx._Node* _Pnode) {
        // The walk follows the node's first field, as NextNodeRef shows, until the next node's flag
        // is nonzero.
        while (*NilFlag(*LeftNodeRef(_Pnode)) == 0) {
            _Pnode = *LeftNodeRef(_Pnode);
        }
        std.fx._Node* result = _Pnode;
        return result;
    }
    internal static unsafe void DestroyNode(std.gg* self, std.fx._Node* _Ptr) {
        DestroyNode(_Ptr);
    }
    /// <summary>
    /// Steps through qgh and returns self.
    /// </summary>
    internal static unsafe std.fo.const_iterator* qeh(std.fo.const_iterator* self) {
        qgh(self);
        std.fo.const_iterator* result = self;
        return result;
    }
    /// <summary>
    /// Ends in DestroyNode(std.kd._Node*), whose body is empty, so only Deallocate releases these
    /// nodes.
    /// </summary>
    internal static unsafe void DestroyNode(std.km* self, std.kd._Node* _Ptr) {
        DestroyNode(_Ptr);
    }
    /// <summary>
    /// The allocator is unused; the int is placed by Construct(int*, int*).
    /// </summary>
    internal static unsafe void Construct(std.jw* self, int* _Ptr, int* _Val) {
        Construct(_Ptr, _Val);
    }
    internal static unsafe void DestroyNode(std.ko* self, std.ke._Node* _Ptr) {
        DestroyNode(_Ptr);
    }
    internal static unsafe std.jr.iterator* Construct(std.jr.iterator* self, std.kf._Node* _Pnode, std.jr* _Plist) {
        qgv((std.jr.const_iterator*)self, _Pnode, _Plist);
        return self;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool NotEqual(std.jr.const_iterator* self, std.jr.const_iterator* _Right) {
        int flag;
        if (!Equal(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    /// <summary>
    /// The count is a fixed positive constant, so the comparison always takes the first branch and
    /// the result is 4611686018427387903. The fallback of 1 would apply only if the count were
    /// zero.
    /// </summary>
    internal static unsafe ulong MaxSize(std.jw* self) {
        ulong count = 4611686018427387903ul;
        ulong bounded;
        if (0ul < count) {
            bounded = count;
        } else {
            bounded = 1ul;
        }
        ulong result = bounded;
        return result;
    }
    internal static unsafe std.kf._Node* TreeMax(std.kf._Node* _Pnode) {
        while (*NilFlag(*RightNodeRef(_Pnode)) == 0) {
            _Pnode = *RightNodeRef(_Pnode);
        }
        std.kf._Node* result = _Pnode;
        return result;
    }
    internal static unsafe std.kf._Node* TreeMin(std.kf._Node* _Pnode) {
        // The walk follows the first-field link, as NextNodeRef shows, and stops before a flagged
        // node.
        while (*NilFlag(*LeftNodeRef(_Pnode)) == 0) {
            _Pnode = *LeftNodeRef(_Pnode);
        }
        std.kf._Node* result = _Pnode;
        return result;
    }
    /// <summary>
    /// Runs the std.kf node's destructor without freeing its memory.
    /// </summary>
    internal static unsafe void DestroyNode(std.kq* self, std.kf._Node* _Ptr) {
        DestroyNode(_Ptr);
    }
    internal static unsafe std.jr.const_iterator* qge(std.jr.const_iterator* self) {
        qgz(self);
        std.jr.const_iterator* result = self;
        return result;
    }
    internal static unsafe std.ku* DefaultConstruct(std.ku* self) {
        DefaultConstruct((std.kv*)self);
        return self;
    }
    internal static unsafe std.kv* DefaultConstruct(std.kv* self) {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }
    /// <summary>
    /// The 2048-byte bound covers the whole buffer, existing text included. strcat_s returns 0 on
    /// success and a nonzero error when the combined string and terminator would not fit.
    /// </summary>
    internal static unsafe int AppendToBuffer(a.di* _Dest, sbyte* _Source) {
        int result = strcat_s((sbyte*)_Dest, 2048ul, _Source);
        return result;
    }
    /// <summary>
    /// Same as the 2048-byte overload, with an 8192-byte destination.
    /// </summary>
    internal static unsafe int AppendToBuffer(a.ir* _Dest, sbyte* _Source) {
        int result = strcat_s((sbyte*)_Dest, 8192ul, _Source);
        return result;
    }
    internal static unsafe std.kn* CopyConstruct(std.kn* self, std.ju* other) {
        return self;
    }
    /// <summary>
    /// An 8-byte slot at _Ptr receives the node pointer value from *_Val.
    /// </summary>
    internal static unsafe void ConstructNodePointer(std.kd._Node** _Ptr, std.kd._Node** _Val) {
        std.kd._Node** slot, constructed;
        void* place = (void*)_Ptr;
        slot = (std.kd._Node**)@new(8ul, place);
        if (slot != null) {
            *(long*)slot = *(long*)_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe void DestroyNodePointer(std.kd._Node** _Ptr) {
    }
    internal static unsafe std.kp* CopyConstruct(std.kp* self, std.jw* other) {
        return self;
    }
    internal static unsafe void ConstructNodePointer(std.ke._Node** _Ptr, std.ke._Node** _Val) {
        std.ke._Node** slot, constructed;
        void* place = (void*)_Ptr;
        slot = (std.ke._Node**)@new(8ul, place);
        if (slot != null) {
            *(long*)slot = *(long*)_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe void DestroyNodePointer(std.ke._Node** _Ptr) {
    }
    internal static unsafe void DestroyNodePointer(std.kf._Node** _Ptr) {
    }
    /// <summary>
    /// Runs the destructor only; the memory is freed later by Deallocate.
    /// </summary>
    internal static unsafe void DestroyNode(std.fx._Node* _Ptr) {
        DeletingDestruct(_Ptr, 0u);
    }
    internal static unsafe std.km* CopyConstruct(std.km* self, std.ju* other) {
        return self;
    }
    internal static unsafe void DestroyNode(std.kd._Node* _Ptr) {
    }
    internal static unsafe std.ko* CopyConstruct(std.ko* self, std.jw* other) {
        return self;
    }
    internal static unsafe void Construct(int* _Ptr, int* _Val) {
        int* slot, constructed;
        void* place = (void*)_Ptr;
        slot = (int*)@new(4ul, place);
        if (slot != null) {
            *slot = *_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe void DestroyNode(std.ke._Node* _Ptr) {
    }
    internal static unsafe std.bs* CopyConstruct(std.bs* self, std.ju* other) {
        return self;
    }
    internal static unsafe std.bs* CopyConstruct(std.bs* self, std.jw* other) {
        return self;
    }
    internal static unsafe void DestroyNode(std.kf._Node* _Ptr) {
        DeletingDestruct(_Ptr, 0u);
    }
    /// <summary>
    /// Destructs, frees only when bit 0 is set, and returns the former address.
    /// </summary>
    internal static unsafe void* DeletingDestruct(std.fx._Node* self, uint flags) {
        Destruct(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe void* DeletingDestruct(std.kf._Node* self, uint flags) {
        Destruct(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe void Destruct(PostofficeAllocation* self) {
        Destruct((std.aj*)self);
    }
    internal static unsafe std.bidirectional_iterator_tag* CopyConstruct(std.bidirectional_iterator_tag* self, std.fo.iterator* other) {
        std.bidirectional_iterator_tag* result = self;
        return result;
    }
    /// <summary>
    /// Only the pointer types pick this overload; neither pointer is read, and an empty tag comes
    /// back.
    /// </summary>
    internal static unsafe std._Nonscalar_ptr_iterator_tag qij(std.aj** first, std.aj** last) {
        std._Nonscalar_ptr_iterator_tag result, tag = default(std._Nonscalar_ptr_iterator_tag);
        result = tag;
        return result;
    }
    /// <summary>
    /// Destroys the element without freeing it; Deallocate frees the storage separately.
    /// </summary>
    internal static unsafe void Destroy(std.dw* self, std.aj* _Ptr) {
        Destroy(_Ptr);
    }
    /// <summary>
    /// Steps through qeh on the const view and returns self.
    /// </summary>
    internal static unsafe std.fo.iterator* qil(std.fo.iterator* self) {
        qeh((std.fo.const_iterator*)self);
        std.fo.iterator* result = self;
        return result;
    }
    /// <summary>
    /// Runs the element's destructor with flags 0, so its memory stays allocated until Deallocate.
    /// </summary>
    internal static unsafe void Destroy(std.aj* _Ptr) {
        DeletingDestruct(_Ptr, 0u);
    }
    internal static unsafe void* DeletingDestruct(std.aj* self, uint flags) {
        // Destruct runs before any delete, so the object's resources are released while its memory
        // is still valid.
        Destruct(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    /// <summary>
    /// The result is whatever qiw gives for the value pqw reads from the node.
    /// </summary>
    internal static unsafe uint* qir(std.bm._Node* _Pnode) {
        uint* result = qiw(pqw(_Pnode));
        return result;
    }
    /// <summary>
    /// The iterator wraps the node qiv returns for the key, with self as owner; retval is filled
    /// and returned.
    /// </summary>
    internal static unsafe std.ba.iterator* Find(std.ba* self, std.ba.iterator* retval, uint* _Keyval) {
        Construct(retval, qiv(self, _Keyval), self);
        std.ba.iterator* result = retval;
        return result;
    }
}

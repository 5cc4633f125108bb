internal partial class Module1 {
    internal static unsafe std.gd* ptl(std.gd* self, std.gb* other) {
        return self;
    }
    internal static unsafe void ptm(std.fy._Node** _Ptr, std.fy._Node** _Val) {
        std.fy._Node** slot, constructed;
        void* place = (void*)_Ptr;
        // Placement form: no memory is allocated. The 8-byte node pointer is built in the storage
        // that _Ptr already points to. If that storage is null, nothing is written.
        slot = (std.fy._Node**)@new(8ul, place);
        if (slot != null) {
            *(long*)slot = *(long*)_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe std.bs* ptn(std.bs* self, std.gb* other) {
        return self;
    }
    internal static unsafe void* pto(std.fy._Node* self, uint flags) {
        // The contents are torn down first, before any memory is freed.
        ptp(self);
        // Bit 0 of flags chooses between destroying in place and also freeing the memory. With
        // flags 0 the storage stays owned by the caller.
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        // When bit 0 was set, the returned pointer refers to freed memory. Callers may compare it
        // but must not dereference it.
        void* result = (void*)self;
        return result;
    }
    internal static unsafe std.bidirectional_iterator_tag* ptq(std.bidirectional_iterator_tag* self, std.ac.ad* other) {
        std.bidirectional_iterator_tag* result = self;
        return result;
    }
    internal static unsafe sbyte* strrchr(sbyte* _Str, int _Ch) {
        sbyte* result = stc(_Str, _Ch);
        return result;
    }
    internal static unsafe void ptw(ShareAccessControlEntry* self) {
        rsz((std.aj*)self);
    }
    internal static unsafe void* ptz(FolderListingInformation* self, uint flags) {
        // Same teardown order as the other destroy helpers: contents first, then the storage only
        // when bit 0 of flags is set.
        pty(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe void pua(std.gv* self) {
        puj((std.gt*)self);
    }
    internal static unsafe FolderListingInformation** pug(std.gq.gs* self) {
        FolderListingInformation** result = pvi((std.gq.gr*)self);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool puh(std.gq.gr* self, std.gq.gr* _Right) {
        int flag;
        // Not-equal is derived as the negation of the equality test, so both always agree.
        if (!pvk(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    internal static unsafe std.gt.iterator* puk(std.gt* self, std.gt.iterator* retval) {
        // The iterator is built in the caller-supplied retval, and that same pointer is returned.
        pvr(retval, *pvn(self), self);
        std.gt.iterator* result = retval;
        return result;
    }
    internal static unsafe ShareAccessControlEntry* pun(std.gt.iterator* self) {
        ShareAccessControlEntry* result = pvs(self);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool pup(std.gt.const_iterator* self, std.gt.const_iterator* _Right) {
        int flag;
        // Not-equal is derived as the negation of the equality test, so both always agree.
        if (!pvt(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    internal static unsafe void puq(std.gx* self) {
        pus((std.gz*)self);
    }
    internal static unsafe void pur(std.gy* self) {
        put((std.ha*)self);
    }
    internal static unsafe void pus(std.gz* self) {
        puu((std.hb*)self);
    }
    internal static unsafe void put(std.ha* self) {
        puv((std.hc*)self);
    }
    internal static unsafe void puu(std.hb* self) {
        pvd((std.he*)self);
    }
    internal static unsafe void puv(std.hc* self) {
        puw((std.hd*)self);
    }
    internal static unsafe void puw(std.hd* self) {
        pvp((std.hh*)self);
    }
    internal static unsafe std.hb._Node** pux(std.hb._Node* _Pnode) {
        // A node's first field is its link, so the node address can be read directly as a pointer
        // to that link.
        std.hb._Node** result = (std.hb._Node**)_Pnode;
        return result;
    }
    internal static unsafe std.gw* pve(std.gw* self) {
        return self;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.gw* pve(std.gw* self, std.gw* other) {
        return self;
    }
    internal static unsafe void pvf(std.hf* self, std.hb._Node* _Ptr, ulong __unnamed001) {
        // The size argument is ignored. Each node is freed with a plain delete.
        delete((void*)_Ptr);
    }
    internal static unsafe void pvg(std.hf* self, std.hb._Node* _Ptr) {
        pxu(_Ptr);
    }
    internal static unsafe std.gq.gs* pvh(std.gq.gs* self, std.hb._Node* _Pnode, std.gq* _Plist) {
        pwa((std.gq.gr*)self, _Pnode, _Plist);
        return self;
    }
    internal static unsafe std.hg* pvq(std.hg* self) {
        return self;
    }
    internal static unsafe std.gt.iterator* pvr(std.gt.iterator* self, std.hc._Node* _Pnode, std.gt* _Plist) {
        pwj((std.gt.const_iterator*)self, _Pnode, _Plist);
        return self;
    }
    internal static unsafe ShareAccessControlEntry* pvs(std.gt.iterator* self) {
        ShareAccessControlEntry* result = pwk((std.gt.const_iterator*)self);
        return result;
    }
    internal static unsafe std.gt.iterator* puo(std.gt.iterator* self) {
        pwl((std.gt.const_iterator*)self);
        std.gt.iterator* result = self;
        return result;
    }
    internal static unsafe std.hb._Node* pvx(std.hf* self, ulong _Count) {
        // Allocates room for _Count nodes. The allocator object itself is not used.
        std.hb._Node* result = pxw(_Count, null);
        return result;
    }
    internal static unsafe void pvy(std.hi* self, std.hb._Node** _Ptr, std.hb._Node** _Val) {
        pxx(_Ptr, _Val);
    }
    internal static unsafe void pvz(std.hi* self, std.hb._Node** _Ptr) {
        pxy(_Ptr);
    }
    internal static unsafe std.hc._Node** pwb(std.hc._Node* _Pnode) {
        // A node's first field is its link, so the node address can be read directly as a pointer
        // to that link.
        std.hc._Node** result = (std.hc._Node**)_Pnode;
        return result;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.hg* pvq(std.hg* self, std.hg* other) {
        return self;
    }
    internal static unsafe void pwh(std.hj* self, std.hc._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe void pwi(std.hk* self, std.hc._Node** _Ptr) {
        pxz(_Ptr);
    }
    internal static unsafe std.gt.const_iterator* pwl(std.gt.const_iterator* self) {
        pwz(self);
        std.gt.const_iterator* result = self;
        return result;
    }
    internal static unsafe std.hl* pwm(std.hl* self) {
        pwo((std.hn*)self);
        return self;
    }
    internal static unsafe std.hm* pwn(std.hm* self) {
        pwp((std.ho*)self);
        return self;
    }
    internal static unsafe std.hn* pwo(std.hn* self) {
        pgd((std._Iterator_base_aux*)self);
        return self;
    }
    internal static unsafe std.ho* pwp(std.ho* self) {
        pgd((std._Iterator_base_aux*)self);
        return self;
    }
    internal static unsafe std.hc._Node* pxe(std.hc._Node* _Pnode) {
        // Follows the link until the next node's flag is nonzero, so the node returned is the last
        // one with a zero flag. The starting node itself is returned unchanged if its next node is
        // already flagged.
        while (*pwr(*pwd(_Pnode)) == 0) {
            _Pnode = *pwd(_Pnode);
        }
        std.hc._Node* result = _Pnode;
        return result;
    }
    internal static unsafe std.hc._Node* pxf(std.hc._Node* _Pnode) {
        // Same walk, but it follows the link stored in the node's first field. The start must have
        // a zero flag, or the walk reads past a flagged node.
        while (*pwr(*pwb(_Pnode)) == 0) {
            _Pnode = *pwb(_Pnode);
        }
        std.hc._Node* result = _Pnode;
        return result;
    }
    internal static unsafe std.hc._Node* pxi(std.hj* self, ulong _Count) {
        // Allocates room for _Count nodes. The allocator object itself is not used.
        std.hc._Node* result = pye(_Count, null);
        return result;
    }
    internal static unsafe void pxj(std.hj* self, std.hc._Node* _Ptr) {
        pyf(_Ptr);
    }
    internal static unsafe void pxk(std.hk* self, std.hc._Node** _Ptr, std.hc._Node** _Val) {
        pyg(_Ptr, _Val);
    }
    internal static unsafe int pxo(a.ce* _Dest, sbyte* _Source) {
        // The destination must hold at least 260 bytes. strcpy_s returns nonzero when the source
        // plus its terminator does not fit.
        int result = strcpy_s((sbyte*)_Dest, 260ul, _Source);
        return result;
    }
    internal static unsafe void pxu(std.hb._Node* _Ptr) {
    }
    internal static unsafe std.hi* pxv(std.hi* self, std.gw* other) {
        return self;
    }
    internal static unsafe void pxx(std.hb._Node** _Ptr, std.hb._Node** _Val) {
        std.hb._Node** slot, constructed;
        void* place = (void*)_Ptr;
        // Placement form as above: the node pointer from _Val is copied into the caller's storage
        // without any allocation.
        slot = (std.hb._Node**)@new(8ul, place);
        if (slot != null) {
            *(long*)slot = *(long*)_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe void pxy(std.hb._Node** _Ptr) {
    }
    internal static unsafe void pxz(std.hc._Node** _Ptr) {
    }
    internal static unsafe std.hf* pya(std.hf* self, std.gw* other) {
        return self;
    }
    internal static unsafe std.hk* pyb(std.hk* self, std.hg* other) {
        return self;
    }
    internal static unsafe std.bs* pyc(std.bs* self, std.gw* other) {
        return self;
    }
    internal static unsafe std.hj* pyd(std.hj* self, std.hg* other) {
        return self;
    }
    internal static unsafe void pyf(std.hc._Node* _Ptr) {
        // Passing flags 0 runs the teardown only. Freeing the node is left to the caller's
        // allocator.
        pyi(_Ptr, 0u);
    }
    internal static unsafe void pyg(std.hc._Node** _Ptr, std.hc._Node** _Val) {
        std.hc._Node** slot, constructed;
        void* place = (void*)_Ptr;
        // Placement form: it copies one 8-byte node pointer into storage the caller owns.
        slot = (std.hc._Node**)@new(8ul, place);
        if (slot != null) {
            *(long*)slot = *(long*)_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe std.bs* pyh(std.bs* self, std.hg* other) {
        return self;
    }
    internal static unsafe void* pyi(std.hc._Node* self, uint flags) {
        // The node must be torn down before the delete below, because the delete releases the
        // memory the teardown reads.
        pyj(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe sbyte* __insecure_strcpy(sbyte* _Dest, sbyte* _Source) {
        sbyte* result = strcpy(_Dest, _Source);
        return result;
    }
    internal static unsafe sbyte* pyk(sbyte** _Dest, sbyte* _Source) {
        // Nothing bounds this copy. The buffer that _Dest points to must already be large enough
        // for the source and its terminator.
        sbyte* result = __insecure_strcpy(*_Dest, _Source);
        return result;
    }
    internal static unsafe sbyte* __insecure_strcat(sbyte* _Dest, sbyte* _Source) {
        sbyte* result = strcat(_Dest, _Source);
        return result;
    }
    internal static unsafe sbyte* pyl(sbyte** _Dest, sbyte* _Source) {
        // Nothing bounds this append. The buffer that _Dest points to must have room for its
        // current text, the source and a terminator.
        sbyte* result = __insecure_strcat(*_Dest, _Source);
        return result;
    }
    internal static unsafe uint FormatMessage(uint dwFlags, void* lpSource, uint dwMessageId, uint dwLanguageId, sbyte* lpBuffer, uint nSize, sbyte** Arguments) {
        // Calls the ANSI variant, so lpBuffer receives single-byte text and nSize counts bytes. A
        // return of 0 means the call failed.
        uint result = FormatMessageA(dwFlags, lpSource, dwMessageId, dwLanguageId, lpBuffer, nSize, Arguments);
        return result;
    }
    internal static ushort pys(int hr) {
        int code;
        // Only the range from -2147220992 to -2147155969 maps to a code. The result is the offset
        // from the lower bound: -2147220992 gives 0, -2147220991 gives 1, and the upper bound
        // gives 65023, which still fits in a ushort.
        if (hr >= -2147220992 && hr <= -2147155969) {
            code = (ushort)(hr - -2147220992);
        } else {
            // Any value outside the range also gives 0, so a result of 0 cannot tell the lower
            // bound apart from an out-of-range input.
            code = 0;
        }
        ushort result = (ushort)code;
        return result;
    }
    internal static uint GetIdleTimeout() {
        // Returns the current value of the shared idle timeout. Any later change to it is not
        // reflected in a value already read.
        uint result = dwIdleTimeOut;
        return result;
    }
    internal static unsafe void pyu(std.ie* self) {
        pyy((std.ig*)self);
    }
    internal static unsafe void* pyv(IMAPNotificationQueue* self, uint flags) {
        // The queue contents are released before its own storage. If bit 0 of flags is clear, the
        // object is left destroyed but still allocated.
        qmv(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe void* pyw(STOREINDEXTYPE* self, uint flags) {
        // When bit 0 of flags is clear, the entry is torn down and its memory stays with the
        // owner.
        pls(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static void UnInitListener() {
        // Shuts down the socket listener through the sockets server. New connections are not
        // accepted after this.
        SocketsServer_UnInit();
    }
    internal static unsafe std.ie* pyx(std.ie* self) {
        pzb((std.ig*)self);
        return self;
    }
    internal static unsafe void pyz(std.ih* self) {
        pza((std.ii*)self);
    }
    internal static unsafe void pza(std.ii* self) {
        pzd((std.ij*)self);
    }
    internal static unsafe std.ik* pzh(std.ik* self) {
        return self;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.ik* pzh(std.ik* self, std.ik* other) {
        return self;
    }
    internal static unsafe void pzi(std.ik* self, ME_NOTIFICATION_TYPE** _Ptr, ulong __unnamed001) {
        // The count argument is ignored, so only single-object storage may be passed here.
        delete((void*)_Ptr);
    }
    internal static unsafe void pzj(std.il* self, ME_NOTIFICATION_TYPE*** _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe void pzk(std.il* self, ME_NOTIFICATION_TYPE*** _Ptr) {
        pzu(_Ptr);
    }
    internal static unsafe void pzm(std.ik* self, ME_NOTIFICATION_TYPE** _Ptr) {
        pzw(_Ptr);
    }
    internal static unsafe std.im* pzo(std.im* self, sbyte _Ch) {
        pzy(self, _Ch);
        std.im* result = self;
        return result;
    }
    internal static unsafe void pzu(ME_NOTIFICATION_TYPE*** _Ptr) {
    }
    internal static unsafe std.il* pzv(std.il* self, std.ik* other) {
        return self;
    }
    internal static unsafe void pzw(ME_NOTIFICATION_TYPE** _Ptr) {
    }
    internal static unsafe std.bs* pzx(std.bs* self, std.ik* other) {
        return self;
    }
    internal static unsafe std.im* pzy(std.im* self, sbyte _Ch) {
        *(sbyte*)self = _Ch;
        return self;
    }
    internal static unsafe int DeleteFile(sbyte* lpFileName) {
        // Calls the ANSI variant. A nonzero result means success, as with the Win32 call.
        int result = DeleteFileA(lpFileName);
        return result;
    }
    internal static unsafe int CopyFile(sbyte* lpExistingFileName, sbyte* lpNewFileName, int bFailIfExists) {
        // Calls the ANSI variant. A nonzero bFailIfExists makes the call fail when the target
        // already exists, and zero overwrites it.
        int result = CopyFileA(lpExistingFileName, lpNewFileName, bFailIfExists);
        return result;
    }
    internal static unsafe int MoveFile(sbyte* lpExistingFileName, sbyte* lpNewFileName) {
        // Calls the ANSI variant. A nonzero result means the file was moved.
        int result = MoveFileA(lpExistingFileName, lpNewFileName);
        return result;
    }
    internal static unsafe MESSAGEFLAGSTYPE* qaa(MESSAGEFLAGSTYPE* self) {
        return self;
    }
    internal static unsafe void qab(MESSAGEFLAGSTYPE* self) {
    }
    internal static unsafe int qag(STOREINDEXMAP* self, STOREINDEXTYPE** CurrentIndex) {
        int result;
        // Whatever value qaf reports is passed back unchanged.
        int value = qaf(self, CurrentIndex);
        result = value;
        return result;
    }
    internal static unsafe void qah(std.fp* self) {
        rsz((std.aj*)self);
    }
    internal static unsafe void* qai(STOREINDEXMAPENTRY* self, uint flags) {
        // The map entry is torn down as an index entry, through the same teardown the index type
        // uses.
        qaj(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe void qaj(STOREINDEXMAPENTRY* self) {
        // This cast relies on the map entry starting with an index entry, so that the same
        // teardown applies to it.
        pls((STOREINDEXTYPE*)self);
    }
    internal static unsafe void* qao(StoreCopyTransactionData* self, uint flags) {
        // Same pattern: teardown always runs, and delete runs only for flags with bit 0 set.
        qak(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    /// <summary>
    /// The result is always 1, whatever response code and message number are passed.
    /// </summary>
    internal static int GetServerResponse(int ResponseCode, int MessageNumber) {
        // Neither argument affects the result.
        int result = 1;
        return result;
    }
    internal static unsafe PerSeatLicensingManager* qar(PerSeatLicensingManager* self) {
        // rsy runs on the object as a base-type value, so the manager must begin with that base
        // layout.
        rsy((std.aj*)self);
        return self;
    }
    internal static unsafe void qas(PerSeatLicensingManager* self) {
        // The cast to the base type means the base teardown alone runs for this object.
        rsz((std.aj*)self);
    }
    internal static unsafe void qau(std.js* self) {
        qbp((std.jr*)self);
    }
    internal static unsafe std.fp* qba(std.fo.iterator* self) {
        std.fp* result = qcq(self);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool qbb(std.fo.const_iterator* self, std.fo.const_iterator* _Right) {
        int flag;
        if (!qcr(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    internal static unsafe StoreCopyTransactionData** qbg(std.jl.jn* self) {
        StoreCopyTransactionData** result = qda((std.jl.jm*)self);
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool qbi(std.jl.jm* self, std.jl.jm* _Right) {
        int flag;
        if (!qdb(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool qbs(std.jo.jp* self, std.jo.jp* _Right) {
        int flag;
        if (!qdn(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    internal static unsafe void qbv(std.jv* self) {
        qbz((std.ka*)self);
    }
    internal static unsafe void qbw(std.jx* self) {
        qca((std.kb*)self);
    }
    internal static unsafe void qbx(std.jy* self) {
        qcb((std.kc*)self);
    }
    internal static unsafe void qby(std.jz* self) {
        phv((std.dx*)self);
    }
    internal static unsafe void qbz(std.ka* self) {
        qcc((std.kd*)self);
    }
    internal static unsafe void qca(std.kb* self) {
        qcd((std.ke*)self);
    }
    internal static unsafe void qcb(std.kc* self) {
        qce((std.kf*)self);
    }
    internal static unsafe void qcc(std.kd* self) {
        qcx((std.kh*)self);
    }
    internal static unsafe void qcd(std.ke* self) {
        qdi((std.ki*)self);
    }
    internal static unsafe void qce(std.kf* self) {
        qcf((std.kg*)self);
    }
    internal static unsafe void qcf(std.kg* self) {
        qdl((std.kj*)self);
    }
    internal static unsafe std.aj* qch(std.fx._Node* _Pnode) {
        std.aj* result = qco(qdv(_Pnode));
        return result;
    }
    internal static unsafe std.fx._Node** qci(std.fx._Node* _Pnode) {
        // A node's first field is its link, so the node address can be read directly as a pointer
        // to that link.
        std.fx._Node** result = (std.fx._Node**)_Pnode;
        return result;
    }
    internal static unsafe std.fo.iterator* qck(std.fo* self, std.fo.iterator* retval) {
        // The iterator is built in the caller-supplied retval, and that same pointer is returned.
        qcp(retval, *qea(self), self);
        std.fo.iterator* result = retval;
        return result;
    }
    internal static unsafe std.fo.iterator* qcl(std.fo* self, std.fo.iterator* retval, std.aj* _Keyval) {
        // The iterator built from the lookup result is written into retval.
        qcp(retval, qdz(self, _Keyval), self);
        std.fo.iterator* result = retval;
        return result;
    }
    internal static unsafe std.ga* qcm(std.fo* self, std.ga* retval, std.aj* _Keyval) {
        // The result is written into retval and not returned by value, so retval must point to
        // writable storage.
        qdy(self, retval, _Keyval);
        std.ga* result = retval;
        return result;
    }
    internal static unsafe std.aj* qco(std.fp* _Val) {
        // This reinterprets the stored value in place. No copy is made, so the result lives only
        // as long as _Val.
        std.aj* result = (std.aj*)_Val;
        return result;
    }
    internal static unsafe std.fo.iterator* qcp(std.fo.iterator* self, std.fx._Node* _Pnode, std.fo* _Plist) {
        qef((std.fo.const_iterator*)self, _Pnode, _Plist);
        return self;
    }
    internal static unsafe std.fp* qcq(std.fo.iterator* self) {
        std.fp* result = qeg((std.fo.const_iterator*)self);
        return result;
    }
    internal static unsafe std.kd._Node** qct(std.kd._Node* _Pnode) {
        std.kd._Node** result = (std.kd._Node**)_Pnode;
        return result;
    }
    internal static unsafe std.ju* qcy(std.ju* self) {
        return self;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.ju* qcy(std.ju* self, std.ju* other) {
        return self;
    }
    internal static unsafe std.jl.jn* qcz(std.jl.jn* self, std.kd._Node* _Pnode, std.jl* _Plist) {
        qeq((std.jl.jm*)self, _Pnode, _Plist);
        return self;
    }
    internal static unsafe std.jl.jn* qbh(std.jl.jn* self) {
        qer((std.jl.jm*)self);
        std.jl.jn* result = self;
        return result;
    }
    internal static unsafe std.ke._Node** qdc(std.ke._Node* _Pnode) {
        std.ke._Node** result = (std.ke._Node**)_Pnode;
        return result;
    }
    internal static unsafe std.jw* qdj(std.jw* self) {
        return self;
    }
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.jw* qdj(std.jw* self, std.jw* other) {
        return self;
    }
    internal static unsafe std.kk* qdq(std.kk* self) {
        qdr((std.kl*)self);
        return self;
    }
    internal static unsafe std.kl* qdr(std.kl* self) {
        pgd((std._Iterator_base_aux*)self);
        return self;
    }
    internal static unsafe void qds(std.dw* self, std.aj* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe void qee(std.gg* self, std.fx._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe void qem(std.km* self, std.kd._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe std.kd._Node* qen(std.km* self, ulong _Count) {
        std.kd._Node* result = qhj(_Count, null);
        return result;
    }
    internal static unsafe void qeo(std.kn* self, std.kd._Node** _Ptr, std.kd._Node** _Val) {
        qhk(_Ptr, _Val);
    }
    internal static unsafe void qep(std.kn* self, std.kd._Node** _Ptr) {
        qhl(_Ptr);
    }
    internal static unsafe void qew(std.ko* self, std.ke._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe std.ke._Node* qex(std.ko* self, ulong _Count) {
        std.ke._Node* result = qhn(_Count, null);
        return result;
    }
    internal static unsafe void qey(std.kp* self, std.ke._Node** _Ptr, std.ke._Node** _Val) {
        qho(_Ptr, _Val);
    }
    internal static unsafe void qez(std.kp* self, std.ke._Node** _Ptr) {
        qhp(_Ptr);
    }
    internal static unsafe std.kf._Node** qfa(std.kf._Node* _Pnode) {
        std.kf._Node** result = (std.kf._Node**)_Pnode;
        return result;
    }
    internal static unsafe std.jr.iterator* qfd(std.jr* self, std.jr.iterator* retval) {
        qgd(retval, *qgb(self), self);
        std.jr.iterator* result = retval;
        return result;
    }
    internal static unsafe void qfg(std.kq* self, std.kf._Node* _Ptr, ulong __unnamed001) {
        delete((void*)_Ptr);
    }
    internal static unsafe void qfh(std.kr* self, std.kf._Node** _Ptr) {
        qhq(_Ptr);
    }
    internal static unsafe std.jo.jq* qfk(std.jo.jq* self, std.ke._Node* _Pnode, std.jo* _Plist) {
        qdm((std.jo.jp*)self, _Pnode, _Plist);
        return self;
    }
    internal static unsafe std.gi* qfl(std.gi* self) {
        qfn((std.gj*)self);
        return self;
    }
    internal static unsafe std.ks* qfm(std.ks* self) {
        qfo((std.kt*)self);
        return self;
    }
    internal static unsafe std.gj* qfn(std.gj* self) {
        pgd((std._Iterator_base_aux*)self);
        return self;
    }
    internal static unsafe std.kt* qfo(std.kt* self) {
        pgd((std._Iterator_base_aux*)self);
        return self;
    }
    internal static unsafe std.fx._Node* qfq(std.fx._Node* _Pnode) {
        // The walk stops as soon as the next node's flag is nonzero. It never steps onto a flagged
        // node.
        while (*qcg(*qcj(_Pnode)) == 0) {
            _Pnode = *qcj(_Pnode);
        }
        std.fx._Node* result = _Pnode;
        return result;
    }
    internal static unsafe std.fx._Node* qfr(std.fx._Node* _Pnode) {
        // The walk follows the node's first field, as qci shows, until the next node's flag is
        // nonzero.
        while (*qcg(*qci(_Pnode)) == 0) {
            _Pnode = *qci(_Pnode);
        }
        std.fx._Node* result = _Pnode;
        return result;
    }
    internal static unsafe void qfs(std.gg* self, std.fx._Node* _Ptr) {
        qhs(_Ptr);
    }
    internal static unsafe std.fo.const_iterator* qeh(std.fo.const_iterator* self) {
        qgh(self);
        std.fo.const_iterator* result = self;
        return result;
    }
    internal static unsafe void qfu(std.km* self, std.kd._Node* _Ptr) {
        qhu(_Ptr);
    }
    internal static unsafe void qfx(std.jw* self, int* _Ptr, int* _Val) {
        qhw(_Ptr, _Val);
    }
    internal static unsafe void qfy(std.ko* self, std.ke._Node* _Ptr) {
        qhx(_Ptr);
    }
    internal static unsafe std.jr.iterator* qgd(std.jr.iterator* self, std.kf._Node* _Pnode, std.jr* _Plist) {
        qgv((std.jr.const_iterator*)self, _Pnode, _Plist);
        return self;
    }
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool qgg(std.jr.const_iterator* self, std.jr.const_iterator* _Right) {
        int flag;
        if (!qgf(self, _Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }
    /// <summary>
    /// The result does not depend on the list: it is the fixed maximum element count.
    /// </summary>
    internal static unsafe ulong qgk(std.jw* self) {
        // This constant is positive, so the branch below always picks it. The fallback of 1 is
        // never reached with this value.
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
    internal static unsafe std.kf._Node* qgp(std.kf._Node* _Pnode) {
        // The walk stops one node before the first node whose flag is nonzero.
        while (*qgm(*qfc(_Pnode)) == 0) {
            _Pnode = *qfc(_Pnode);
        }
        std.kf._Node* result = _Pnode;
        return result;
    }
    internal static unsafe std.kf._Node* qgq(std.kf._Node* _Pnode) {
        // The walk follows the first-field link, as qfa shows, and stops before a flagged node.
        while (*qgm(*qfa(_Pnode)) == 0) {
            _Pnode = *qfa(_Pnode);
        }
        std.kf._Node* result = _Pnode;
        return result;
    }
    internal static unsafe void qgu(std.kq* self, std.kf._Node* _Ptr) {
        qia(_Ptr);
    }
    internal static unsafe std.jr.const_iterator* qge(std.jr.const_iterator* self) {
        qgz(self);
        std.jr.const_iterator* result = self;
        return result;
    }
    internal static unsafe std.ku* qgx(std.ku* self) {
        qgy((std.kv*)self);
        return self;
    }
    internal static unsafe std.kv* qgy(std.kv* self) {
        pgd((std._Iterator_base_aux*)self);
        return self;
    }
    internal static unsafe int qhd(a.di* _Dest, sbyte* _Source) {
        // The 2048-byte limit covers the existing text plus the appended source and terminator.
        // strcat_s returns nonzero if the total does not fit.
        int result = strcat_s((sbyte*)_Dest, 2048ul, _Source);
        return result;
    }
    internal static unsafe int qhf(a.ir* _Dest, sbyte* _Source) {
        // Same rule as the 2048-byte append, with an 8192-byte destination. The existing contents
        // count against the limit.
        int result = strcat_s((sbyte*)_Dest, 8192ul, _Source);
        return result;
    }
    internal static unsafe std.kn* qhi(std.kn* self, std.ju* other) {
        return self;
    }
    internal static unsafe void qhk(std.kd._Node** _Ptr, std.kd._Node** _Val) {
        std.kd._Node** slot, constructed;
        void* place = (void*)_Ptr;
        // Placement form: the caller owns the storage at _Ptr, and it must have room for one
        // 8-byte pointer.
        slot = (std.kd._Node**)@new(8ul, place);
        if (slot != null) {
            *(long*)slot = *(long*)_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe void qhl(std.kd._Node** _Ptr) {
    }
    internal static unsafe std.kp* qhm(std.kp* self, std.jw* other) {
        return self;
    }
    internal static unsafe void qho(std.ke._Node** _Ptr, std.ke._Node** _Val) {
        std.ke._Node** slot, constructed;
        void* place = (void*)_Ptr;
        // Placement form: the caller owns the storage at _Ptr, and it must have room for one
        // 8-byte pointer.
        slot = (std.ke._Node**)@new(8ul, place);
        if (slot != null) {
            *(long*)slot = *(long*)_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe void qhp(std.ke._Node** _Ptr) {
    }
    internal static unsafe void qhq(std.kf._Node** _Ptr) {
    }
    internal static unsafe void qhs(std.fx._Node* _Ptr) {
        // Flags 0 means the node is destroyed in place. Its memory is freed elsewhere.
        qib(_Ptr, 0u);
    }
    internal static unsafe std.km* qht(std.km* self, std.ju* other) {
        return self;
    }
    internal static unsafe void qhu(std.kd._Node* _Ptr) {
    }
    internal static unsafe std.ko* qhv(std.ko* self, std.jw* other) {
        return self;
    }
    internal static unsafe void qhw(int* _Ptr, int* _Val) {
        int* slot, constructed;
        void* place = (void*)_Ptr;
        // Placement form for a 4-byte int. The value from _Val is copied into the caller's
        // storage, and nothing is allocated.
        slot = (int*)@new(4ul, place);
        if (slot != null) {
            *slot = *_Val;
            constructed = slot;
        } else {
            constructed = null;
        }
    }
    internal static unsafe void qhx(std.ke._Node* _Ptr) {
    }
    internal static unsafe std.bs* qhy(std.bs* self, std.ju* other) {
        return self;
    }
    internal static unsafe std.bs* qhz(std.bs* self, std.jw* other) {
        return self;
    }
    internal static unsafe void qia(std.kf._Node* _Ptr) {
        // Flags 0 means the node is destroyed in place. Its memory is freed elsewhere.
        qic(_Ptr, 0u);
    }
    internal static unsafe void* qib(std.fx._Node* self, uint flags) {
        qid(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe void* qic(std.kf._Node* self, uint flags) {
        qie(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe void qig(PostofficeAllocation* self) {
        rsz((std.aj*)self);
    }
    internal static unsafe std.bidirectional_iterator_tag* qih(std.bidirectional_iterator_tag* self, std.fo.iterator* other) {
        std.bidirectional_iterator_tag* result = self;
        return result;
    }
    internal static unsafe std._Nonscalar_ptr_iterator_tag qij(std.aj** first, std.aj** last) {
        // Only the tag type matters for dispatch. Both range pointers are ignored.
        std._Nonscalar_ptr_iterator_tag result, tag = default(std._Nonscalar_ptr_iterator_tag);
        result = tag;
        return result;
    }
    internal static unsafe void qik(std.dw* self, std.aj* _Ptr) {
        qim(_Ptr);
    }
    internal static unsafe std.fo.iterator* qil(std.fo.iterator* self) {
        qeh((std.fo.const_iterator*)self);
        std.fo.iterator* result = self;
        return result;
    }
    internal static unsafe void qim(std.aj* _Ptr) {
        // Flags 0 means the object is destroyed in place. Its memory is freed elsewhere.
        qin(_Ptr, 0u);
    }
    internal static unsafe void* qin(std.aj* self, uint flags) {
        // rsz runs before any delete, so the object's resources are released while its memory is
        // still valid.
        rsz(self);
        if ((flags & 1u) != 0u) {
            delete((void*)self);
        }
        void* result = (void*)self;
        return result;
    }
    internal static unsafe uint* qir(std.bm._Node* _Pnode) {
        uint* result = qiw(pqw(_Pnode));
        return result;
    }
    internal static unsafe std.ba.iterator* qis(std.ba* self, std.ba.iterator* retval, uint* _Keyval) {
        ppa(retval, qiv(self, _Keyval), self);
        std.ba.iterator* result = retval;
        return result;
    }
}

/*
 * Small helpers for notification queues, IMAP SEARCH criteria, connection counters, abuse tracking
 * and session-file matching, plus thin wrappers over list, tree, deque and allocator internals and
 * the 64-bit CRT time functions. Most container helpers cast `self` to a base type at the same
 * address and forward to one short-named routine, returning `self` so calls can be chained. The
 * connection counters are shared static fields that are only changed by matching increment and
 * decrement helpers. Negated search criteria are built by inverting the positive predicates.
 * Session helpers compare fields read from a file against requested values with `_stricmp`.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

internal partial class Module1
{
    /// <summary>
    /// Compares the two pointed-to values and ignores `self`. The result is true only when the left
    /// value is strictly smaller, so equal values give false. For example, 3 and 5 give true, while
    /// 5 and 5 give false.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool UIntLess(std.bn* self, uint* _Left, uint* _Right)
    {
        int flag;
        if ((uint)(*_Left) < (uint)(*_Right)) {
            flag = 1;
        } else {
            flag = 0;
        }
        bool result = flag != 0;
        return result;
    }

    /// <summary>
    /// Reinterprets the address of the value as a `uint*`. It copies nothing, so writing through
    /// the result changes `*_Val` itself.
    /// </summary>
    internal unsafe static uint* UIntAddressOf(std.bc* _Val)
    {
        uint* result = (uint*)_Val;
        return result;
    }

    /// <summary>
    /// `_localtime64_s` fills `*_Tm` with the local broken-down time for `*_Time` and returns 0 on
    /// success or an error code. That code is passed through unchanged.
    /// </summary>
    internal unsafe static int LocalTime64A(tm* _Tm, long* _Time)
    {
        int result = _localtime64_s(_Tm, _Time);
        return result;
    }

    /// <summary>
    /// `_time64` returns the current calendar time. It also stores that time in `*_Time` when the
    /// pointer is non-null.
    /// </summary>
    internal unsafe static long Time64A(long* _Time)
    {
        long result = _time64(_Time);
        return result;
    }

    /// <summary>
    /// Returns 1 for any `Params` without reading or writing through it.
    /// </summary>
    internal unsafe static int ExecuteRPCAction(byte* Params)
    {
        int result = 1;
        return result;
    }

    /// <summary>
    /// Same conversion as `LocalTime64A`. The error code of `_localtime64_s` is returned as is.
    /// </summary>
    internal unsafe static int LocalTime64B(tm* _Tm, long* _Time)
    {
        int result = _localtime64_s(_Tm, _Time);
        return result;
    }

    /// <summary>
    /// `_mktime64` reads `*_Tm` as local time and may normalize its fields in place. It returns -1
    /// when the time cannot be represented.
    /// </summary>
    internal unsafe static long MakeTime64A(tm* _Tm)
    {
        long result = _mktime64(_Tm);
        return result;
    }

    /// <summary>
    /// Sets only the first byte of the query to zero and leaves the rest of the structure
    /// untouched. It returns `self` so the call can be used as an expression.
    /// </summary>
    internal unsafe static MESSAGEPARTQUERY* MessagePartQueryConstruct(MESSAGEPARTQUERY* self)
    {
        *((sbyte*)self) = 0;
        return self;
    }

    internal unsafe static void MessagePartQueryDestruct(MESSAGEPARTQUERY* self)
    {
    }

    /// <summary>
    /// All initialization is delegated to `rxl`. The same pointer is returned so construction can
    /// be chained.
    /// </summary>
    internal unsafe static MESSAGEOBJECTTYPE* MessageObjectConstruct(MESSAGEOBJECTTYPE* self)
    {
        rxl(self);
        return self;
    }

    /// <summary>
    /// The `Destruct` overload chosen here is the one for `MESSAGEOBJECTTYPE*`, which pairs it with
    /// `MessageObjectConstruct`.
    /// </summary>
    internal unsafe static void MessageObjectDestruct(MESSAGEOBJECTTYPE* self)
    {
        Destruct(self);
    }

    /// <summary>
    /// Returns 1 and ignores the cache, the buffer and its size.
    /// </summary>
    internal unsafe static int SetBodyPartCacheMemory(BODYPARTCACHETYPE* BPCache, void* BPBuffer, int cbBPBuffer)
    {
        int result = 1;
        return result;
    }

    /// <summary>
    /// Casts the iterator to its base type and lets `qki` produce the element slot. The result
    /// points into the list node, not to a copy.
    /// </summary>
    internal unsafe static VDataElement** ElementListIteratorDereference(std.le.lg* self)
    {
        VDataElement** result = qki((std.le.lf*)self);
        return result;
    }

    /// <summary>
    /// Returns the inverse of `Equal` on the two iterators. Loops over the element list use it as
    /// their continue test against the end iterator.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool ElementListIteratorNotEqual(std.le.lf* self, std.le.lf* _Right)
    {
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
    /// Destruction goes through three levels of the same object: list, then value holder, then node
    /// holder. Each level casts `self` to the next base type before the final `Destruct` call.
    /// </summary>
    internal unsafe static void ElementListDestruct(std.lj* self)
    {
        ElementListValDestruct((std.lk*)self);
    }

    internal unsafe static void ElementListValDestruct(std.lk* self)
    {
        ElementListNodeDestruct((std.ll*)self);
    }

    internal unsafe static void ElementListNodeDestruct(std.ll* self)
    {
        Destruct((std.lm*)self);
    }

    /// <summary>
    /// Treats the start of the node as its next-link field. This only works while that link stays
    /// at offset zero in the node layout.
    /// </summary>
    internal unsafe static std.ll._Node** ElementNodeNext(std.ll._Node* _Pnode)
    {
        std.ll._Node** result = (std.ll._Node**)_Pnode;
        return result;
    }

    /// <summary>
    /// The element allocator holds no state, so default construction has nothing to do.
    /// </summary>
    internal unsafe static std.li* ElementAllocator(std.li* self)
    {
        return self;
    }

    /// <summary>
    /// Copying from another allocator keeps no data, because the allocator has no state to
    /// transfer.
    /// </summary>
    [SpecialName]
    internal unsafe static std.li* ElementAllocator(std.li* self, std.li* other)
    {
        return self;
    }

    /// <summary>
    /// Binds the iterator to element pointer `_Ptr` and to its owning container through `qkx`. It
    /// then returns the same iterator.
    /// </summary>
    internal unsafe static std.lh* ElementVectorIteratorConstruct(std.lh* self, std.aj* _Ptr, std._Container_base_aux* _Pvector)
    {
        qkx((std.ld*)self, _Ptr, _Pvector);
        return self;
    }

    /// <summary>
    /// `qkz` records the node and the list it belongs to. Later increments and comparisons work
    /// from that recorded state.
    /// </summary>
    internal unsafe static std.le.lg* ElementListIteratorConstruct(std.le.lg* self, std.ll._Node* _Pnode, std.le* _Plist)
    {
        qkz((std.le.lf*)self, _Pnode, _Plist);
        return self;
    }

    /// <summary>
    /// Moves to the next node through `qla`. It returns `self`, so the call behaves as a
    /// pre-increment.
    /// </summary>
    internal unsafe static std.le.lg* ElementListIteratorIncrement(std.le.lg* self)
    {
        qla((std.le.lf*)self);
        std.le.lg* result = self;
        return result;
    }

    /// <summary>
    /// Requests storage for `_Count` strings from `qlq`. The second argument is always 0.
    /// </summary>
    internal unsafe static std.aj* StringAllocatorAllocate(std.dw* self, ulong _Count)
    {
        std.aj* result = qlq(_Count, 0L);
        return result;
    }

    /// <summary>
    /// The element count is ignored, and the single node is released with `delete`. It must
    /// therefore be a node obtained from `ElementNodeAllocatorAllocate`.
    /// </summary>
    internal unsafe static void ElementNodeAllocatorDeallocate(std.ln* self, std.ll._Node* _Ptr, ulong __unnamed001)
    {
        delete(_Ptr);
    }

    /// <summary>
    /// Node storage comes from `qls` with a fixed second argument of 0.
    /// </summary>
    internal unsafe static std.ll._Node* ElementNodeAllocatorAllocate(std.ln* self, ulong _Count)
    {
        std.ll._Node* result = qls(_Count, 0L);
        return result;
    }

    /// <summary>
    /// Forwards to the placement copy of a single node pointer.
    /// </summary>
    internal unsafe static void ElementNodePtrAllocatorConstruct(std.lo* self, std.ll._Node** _Ptr, std.ll._Node** _Val)
    {
        ElementNodePtrConstruct(_Ptr, _Val);
    }

    internal unsafe static void ElementNodePtrAllocatorDestroy(std.lo* self, std.ll._Node** _Ptr)
    {
        ElementNodePtrDestroy(_Ptr);
    }

    /// <summary>
    /// Default-constructs the iterator by initializing its const-iterator base. That base in turn
    /// calls `DefaultConstruct` on the shared iterator base.
    /// </summary>
    internal unsafe static std.lp* ElementIteratorDefault(std.lp* self)
    {
        ElementIteratorBaseDefault((std.lr*)self);
        return self;
    }

    internal unsafe static std.lq* ElementConstIteratorDefault(std.lq* self)
    {
        ElementConstIteratorBaseDefault((std.ls*)self);
        return self;
    }

    internal unsafe static std.lr* ElementIteratorBaseDefault(std.lr* self)
    {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }

    internal unsafe static std.ls* ElementConstIteratorBaseDefault(std.ls* self)
    {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }

    /// <summary>
    /// `ElementNodeDestroy` has an empty body, so no cleanup runs on the node. Its memory is
    /// released only by a separate `ElementNodeAllocatorDeallocate` call.
    /// </summary>
    internal unsafe static void ElementNodeAllocatorDestroy(std.ln* self, std.ll._Node* _Ptr)
    {
        ElementNodeDestroy(_Ptr);
    }

    /// <summary>
    /// Moves the vector iterator by `_Off` positions through `qlj`. It returns `self` for chaining.
    /// </summary>
    internal unsafe static std.lh* ElementVectorIteratorAdvance(std.lh* self, long _Off)
    {
        qlj((std.ld*)self, _Off);
        std.lh* result = self;
        return result;
    }

    internal unsafe static std.lo* ElementNodePtrAllocatorCopy(std.lo* self, std.li* other)
    {
        return self;
    }

    internal unsafe static void ElementNodePtrConstruct(std.ll._Node** _Ptr, std.ll._Node** _Val)
    {
        std.ll._Node** placed;
        std.ll._Node** constructed;
        void* location = (void*)_Ptr;
        placed = (std.ll._Node**)@new(8ul, location);
        if (placed != null) {
            *(long*)placed = *(long*)_Val;
            constructed = placed;
        } else {
            constructed = null;
        }
    }

    internal unsafe static void ElementNodePtrDestroy(std.ll._Node** _Ptr)
    {
    }

    internal unsafe static std.ln* ElementNodeAllocatorCopy(std.ln* self, std.li* other)
    {
        return self;
    }

    internal unsafe static void ElementNodeDestroy(std.ll._Node* _Ptr)
    {
    }

    internal unsafe static std.bs* ElementBaseAllocatorCopy(std.bs* self, std.li* other)
    {
        return self;
    }

    /// <summary>
    /// Passes a default tag to the two-argument overload, which simply dereferences `_It`. The raw
    /// string pointer held by the iterator is therefore returned.
    /// </summary>
    internal unsafe static std.aj* StringIteratorUnchecked(std.aj** _It)
    {
        std.aj* result;
        std._Unchanged_checked_iterator_base_type_tag tag = default(std._Unchanged_checked_iterator_base_type_tag);
        result = StringIteratorUnchecked(_It, tag);
        return result;
    }

    /// <summary>
    /// Reports the random-access category by returning the caller's tag object. The `first` and
    /// `last` arguments are never read.
    /// </summary>
    internal unsafe static std.random_access_iterator_tag* StringIteratorCategory(std.random_access_iterator_tag* self, std.aj** first, std.aj** last)
    {
        std.random_access_iterator_tag* result = self;
        return result;
    }

    /// <summary>
    /// Returns a default swap-move tag, which selects the swap-based move path for string ranges.
    /// </summary>
    internal unsafe static std._Swap_move_tag StringMoveCategory(std.aj** self)
    {
        std._Swap_move_tag result;
        std._Swap_move_tag tag = default(std._Swap_move_tag);
        result = tag;
        return result;
    }

    /// <summary>
    /// Constructs the string at `_Ptr` from `*_Val` through the `Construct` overload for strings.
    /// </summary>
    internal unsafe static void StringAllocatorConstruct(std.dw* self, std.aj* _Ptr, std.aj* _Val)
    {
        Construct(_Ptr, _Val);
    }

    internal unsafe static std.aj* StringIteratorUnchecked(std.aj** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001)
    {
        std.aj* result = *_It;
        return result;
    }

    /// <summary>
    /// Swapping is forwarded to `StringSwapCore`, which does the exchange with `rxe`.
    /// </summary>
    internal unsafe static void StringSwap(std.aj* _Left, std.aj* _Right)
    {
        StringSwapCore(_Left, _Right);
    }

    internal unsafe static void StringSwapCore(std.aj* _Left, std.aj* _Right)
    {
        rxe(_Left, _Right);
    }

    /// <summary>
    /// Formats `TagPattern` into `TargetBuffer`, with `TagID` as its only argument. For example, a
    /// pattern of "T%s" with TagID "9" gives "T9". The buffer is returned so the call can be used
    /// inline.
    /// </summary>
    internal unsafe static sbyte* MakeLabel(sbyte* TargetBuffer, int TargetBufferBufLen, sbyte* TagPattern, sbyte* TagID)
    {
        sprintf_s(TargetBuffer, (ulong)TargetBufferBufLen, TagPattern, TagID);
        sbyte* result = TargetBuffer;
        return result;
    }

    /// <summary>
    /// The counter is a shared static field with no lower bound, so unmatched decrements drive it
    /// below zero. Every counter helper returns 1.
    /// </summary>
    internal static int DecrementTotalConnections()
    {
        TotalConnections = TotalConnections - 1;
        int result = 1;
        return result;
    }

    /// <summary>
    /// Must be paired with `DecrementTotalConnections` so that the count keeps matching the number
    /// of live connections.
    /// </summary>
    internal static int IncrementTotalConnections()
    {
        TotalConnections = TotalConnections + 1;
        int result = 1;
        return result;
    }

    /// <summary>
    /// Changes only the idle count; the total count is handled by its own helper. A connection
    /// moving from idle to executing needs both the idle decrement and the executing increment.
    /// </summary>
    internal static int DecrementTotalIdleConnections()
    {
        TotalIdleConnections = TotalIdleConnections - 1;
        int result = 1;
        return result;
    }

    /// <summary>
    /// Pairs with `DecrementTotalIdleConnections`. Returns 1 in every case.
    /// </summary>
    internal static int IncrementTotalIdleConnections()
    {
        TotalIdleConnections = TotalIdleConnections + 1;
        int result = 1;
        return result;
    }

    /// <summary>
    /// Lowers the executing count by one with no check against zero.
    /// </summary>
    internal static int DecrementTotalExecutingConnections()
    {
        TotalExecutingConnections = TotalExecutingConnections - 1;
        int result = 1;
        return result;
    }

    /// <summary>
    /// Pairs with `DecrementTotalExecutingConnections`. Returns 1 in every case.
    /// </summary>
    internal static int IncrementTotalExecutingConnections()
    {
        TotalExecutingConnections = TotalExecutingConnections + 1;
        int result = 1;
        return result;
    }

    /// <summary>
    /// Reads emptiness from the underlying container through `pze`.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool NotificationQueueEmpty(std.ie* self)
    {
        bool result = pze((std.ig*)self);
        return result;
    }

    /// <summary>
    /// Returns a pointer to the stored notification pointer, not a copy. As with any queue front,
    /// it should only be called after `NotificationQueueEmpty` has returned false.
    /// </summary>
    internal unsafe static ME_NOTIFICATION_TYPE** NotificationQueueFront(std.ie* self)
    {
        ME_NOTIFICATION_TYPE** result = qnc((std.ig*)self);
        return result;
    }

    /// <summary>
    /// `qne` stores a copy of the pointer `*_Val`. The notification object itself is not copied.
    /// </summary>
    internal unsafe static void NotificationQueuePush(std.ie* self, ME_NOTIFICATION_TYPE** _Val)
    {
        qne((std.ig*)self, _Val);
    }

    /// <summary>
    /// Removal is done by the `Destruct` overload for the underlying container type. That overload
    /// is chosen by the cast to `std.ig*`.
    /// </summary>
    internal unsafe static void NotificationQueuePop(std.ie* self)
    {
        Destruct((std.ig*)self);
    }

    /// <summary>
    /// Storage for `_Count` notification pointers comes from `qnw` with a second argument of 0.
    /// </summary>
    internal unsafe static ME_NOTIFICATION_TYPE** NotificationAllocatorAllocate(std.ik* self, ulong _Count)
    {
        ME_NOTIFICATION_TYPE** result = qnw(_Count, 0L);
        return result;
    }

    internal unsafe static void NotificationAllocatorConstruct(std.ik* self, ME_NOTIFICATION_TYPE** _Ptr, ME_NOTIFICATION_TYPE** _Val)
    {
        NotificationPtrConstruct(_Ptr, _Val);
    }

    /// <summary>
    /// `qno` yields the slot under the deque iterator. The result points into the deque's storage.
    /// </summary>
    internal unsafe static ME_NOTIFICATION_TYPE** NotificationDequeIteratorDereference(std.lv* self)
    {
        ME_NOTIFICATION_TYPE** result = qno((std.lw*)self);
        return result;
    }

    /// <summary>
    /// Allocates the deque's block map, an array of `_Count` block pointers, through `qny`.
    /// </summary>
    internal unsafe static ME_NOTIFICATION_TYPE*** NotificationMapAllocatorAllocate(std.il* self, ulong _Count)
    {
        ME_NOTIFICATION_TYPE*** result = qny(_Count, 0L);
        return result;
    }

    /// <summary>
    /// Records offset `_Off` and the owning deque through `qnq`.
    /// </summary>
    internal unsafe static std.lv* NotificationDequeIteratorConstruct(std.lv* self, ulong _Off, std._Container_base_aux* _Pdeque)
    {
        qnq((std.lw*)self, _Off, _Pdeque);
        return self;
    }

    /// <summary>
    /// The constant is greater than zero, so the branch always returns it. The fallback value of 1
    /// is never chosen.
    /// </summary>
    internal unsafe static ulong NotificationAllocatorMaxSize(std.ik* self)
    {
        ulong maxCount = 2305843009213693951ul;
        ulong bounded;
        if (0ul < maxCount) {
            bounded = maxCount;
        } else {
            bounded = 1ul;
        }
        ulong result = bounded;
        return result;
    }

    internal unsafe static std.lx* NotificationDequeIteratorDefault(std.lx* self)
    {
        NotificationDequeConstIteratorDefault((std.ly*)self);
        return self;
    }

    internal unsafe static std.ly* NotificationDequeConstIteratorDefault(std.ly* self)
    {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }

    /// <summary>
    /// Same placement pattern as the element node helper: 8 bytes are placed at `_Ptr`, then the
    /// pointer value is copied from `_Val` when the placement result is non-null.
    /// </summary>
    internal unsafe static void NotificationPtrConstruct(ME_NOTIFICATION_TYPE** _Ptr, ME_NOTIFICATION_TYPE** _Val)
    {
        ME_NOTIFICATION_TYPE** placed;
        ME_NOTIFICATION_TYPE** constructed;
        void* location = (void*)_Ptr;
        placed = (ME_NOTIFICATION_TYPE**)@new(8ul, location);
        if (placed != null) {
            *(long*)placed = *(long*)_Val;
            constructed = placed;
        } else {
            constructed = null;
        }
    }

    /// <summary>
    /// Passes a default tag to the overload below, which returns `*_It` unchanged.
    /// </summary>
    internal unsafe static ME_NOTIFICATION_TYPE*** NotificationMapIteratorUnchecked(ME_NOTIFICATION_TYPE**** _It)
    {
        ME_NOTIFICATION_TYPE*** result;
        std._Unchanged_checked_iterator_base_type_tag tag = default(std._Unchanged_checked_iterator_base_type_tag);
        result = NotificationMapIteratorUnchecked(_It, tag);
        return result;
    }

    /// <summary>
    /// Returns a scalar-pointer tag. This lets `NotificationMapFill` take the plain fill path for
    /// map entries that are raw pointers.
    /// </summary>
    internal unsafe static std._Scalar_ptr_iterator_tag NotificationMapPtrCategory(ME_NOTIFICATION_TYPE**** first, ME_NOTIFICATION_TYPE**** last)
    {
        std._Scalar_ptr_iterator_tag result;
        std._Scalar_ptr_iterator_tag tag = default(std._Scalar_ptr_iterator_tag);
        result = tag;
        return result;
    }

    /// <summary>
    /// Writes `_Count` copies of `*_Val` starting at `_First` through `qod`. The allocator and tag
    /// arguments only select this overload.
    /// </summary>
    internal unsafe static void NotificationMapFill(ME_NOTIFICATION_TYPE*** _First, ulong _Count, ME_NOTIFICATION_TYPE*** _Val, std.il* __unnamed003, std._Scalar_ptr_iterator_tag __unnamed004, std._Range_checked_iterator_tag __unnamed005)
    {
        qod(_First, _Count, _Val);
    }

    /// <summary>
    /// Map entries are raw pointers, so there is nothing to destroy in the range.
    /// </summary>
    internal unsafe static void NotificationMapDestroyRange(ME_NOTIFICATION_TYPE*** _First, ME_NOTIFICATION_TYPE*** _Last, std.il* _Al, std._Scalar_ptr_iterator_tag __unnamed003)
    {
    }

    internal unsafe static ME_NOTIFICATION_TYPE*** NotificationMapIteratorUnchecked(ME_NOTIFICATION_TYPE**** _It, std._Unchanged_checked_iterator_base_type_tag __unnamed001)
    {
        ME_NOTIFICATION_TYPE*** result = *_It;
        return result;
    }

    internal unsafe static std.random_access_iterator_tag* NotificationMapIteratorCategory(std.random_access_iterator_tag* self, ME_NOTIFICATION_TYPE**** other)
    {
        std.random_access_iterator_tag* result = self;
        return result;
    }

    /// <summary>
    /// Forwards both arguments to `IMAP_NFY_MODIFY`, so a NOTIFY is handled exactly like a MODIFY
    /// and returns its status.
    /// </summary>
    internal unsafe static int IMAP_NFY_NOTIFY(ME_NOTIFICATION_TYPE* Notification, int bAsynchronous)
    {
        int result = IMAP_NFY_MODIFY(Notification, bAsynchronous);
        return result;
    }

    internal unsafe static void SocketsPackDestruct(MESocketsPackType* self)
    {
        Destruct(self);
    }

    internal unsafe static long MakeTime64B(tm* _Tm)
    {
        long result = _mktime64(_Tm);
        return result;
    }

    /// <summary>
    /// Searches `DataBuffer` from position 0 with `rxb`. The result is 1 whenever the search result
    /// differs from the value read at `pev`, and 0 when the two are equal.
    /// </summary>
    internal unsafe static int CriteriaMatchStringClass(std.aj* DataBuffer, sbyte* SearchString)
    {
        int result;
        if ((long)rxb(DataBuffer, SearchString, 0ul) != *(long*)pev) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// Passes -1 for both trailing arguments of `stristr`. Any non-null result counts as a match
    /// and gives 1.
    /// </summary>
    internal unsafe static int CriteriaMatchString(sbyte* DataBuffer, sbyte* SearchString)
    {
        int result;
        if (stristr(DataBuffer, SearchString, -1, -1) != null) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// A null pointer and an empty string both count as the end. For example, null gives 1, ""
    /// gives 1 and "a" gives 0.
    /// </summary>
    internal unsafe static int EndOfBuffer(sbyte* Buffer)
    {
        int result;
        if (Buffer != null) {
            if (*Buffer == 0) {
                result = 1;
            } else {
                result = 0;
            }
        } else {
            result = 1;
        }
        return result;
    }

    /// <summary>
    /// The token must come from the C heap because it is released with `free`. Returns 1 in every
    /// case.
    /// </summary>
    internal unsafe static int FreeTokenMemory(sbyte* TokenPtr)
    {
        free(TokenPtr);
        int result = 1;
        return result;
    }

    /// <summary>
    /// Returns 1 for every message, so the ALL criterion matches everything.
    /// </summary>
    internal unsafe static int IMAP_Search_ALL(MESSAGECOMMANDPACK* MessageCommand, sbyte** SearchBuffer)
    {
        int result = 1;
        return result;
    }

    /// <summary>
    /// The result is 1 only when both RECENT and UNSEEN are nonzero. Because of short-circuit
    /// evaluation, UNSEEN is not evaluated when RECENT returns 0.
    /// </summary>
    internal unsafe static int IMAP_Search_NEW(MESSAGECOMMANDPACK* MessageCommand, sbyte** SearchBuffer)
    {
        int result;
        if (IMAP_Search_RECENT(MessageCommand, SearchBuffer) != 0 && IMAP_Search_UNSEEN(MessageCommand, SearchBuffer) != 0) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// This is the negation of RECENT.
    /// </summary>
    internal unsafe static int IMAP_Search_OLD(MESSAGECOMMANDPACK* MessageCommand, sbyte** SearchBuffer)
    {
        int result;
        if (IMAP_Search_RECENT(MessageCommand, SearchBuffer) == 0) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// The result is 1 only when ANSWERED returns exactly 0; any nonzero value gives 0. The other
    /// UN- criteria below invert their positive predicates the same way.
    /// </summary>
    internal unsafe static int IMAP_Search_UNANSWERED(MESSAGECOMMANDPACK* MessageCommand, sbyte** SearchBuffer)
    {
        int result;
        if (IMAP_Search_ANSWERED(MessageCommand, SearchBuffer) == 0) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// Inverts DELETED: a message counts as undeleted only when DELETED returns 0.
    /// </summary>
    internal unsafe static int IMAP_Search_UNDELETED(MESSAGECOMMANDPACK* MessageCommand, sbyte** SearchBuffer)
    {
        int result;
        if (IMAP_Search_DELETED(MessageCommand, SearchBuffer) == 0) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// Inverts DRAFT with the same exact-zero test.
    /// </summary>
    internal unsafe static int IMAP_Search_UNDRAFT(MESSAGECOMMANDPACK* MessageCommand, sbyte** SearchBuffer)
    {
        int result;
        if (IMAP_Search_DRAFT(MessageCommand, SearchBuffer) == 0) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// Inverts FLAGGED with the same exact-zero test.
    /// </summary>
    internal unsafe static int IMAP_Search_UNFLAGGED(MESSAGECOMMANDPACK* MessageCommand, sbyte** SearchBuffer)
    {
        int result;
        if (IMAP_Search_FLAGGED(MessageCommand, SearchBuffer) == 0) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// Inverts SEEN. `IMAP_Search_NEW` relies on this result.
    /// </summary>
    internal unsafe static int IMAP_Search_UNSEEN(MESSAGECOMMANDPACK* MessageCommand, sbyte** SearchBuffer)
    {
        int result;
        if (IMAP_Search_SEEN(MessageCommand, SearchBuffer) == 0) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// Zeroes only the first `int` of the context, which serves as the search position.
    /// </summary>
    internal unsafe static void Subscription_Context_Init(SUBSCRIPTION_CONTEXT* Context)
    {
        *(int*)Context = 0;
    }

    /// <summary>
    /// Resets the same `int` that `Subscription_Context_Init` clears, then runs
    /// `SubscriptionFindNext`. Calling `FindFirst` therefore always restarts the enumeration from
    /// the beginning, and later `FindNext` calls continue from there.
    /// </summary>
    internal unsafe static int SubscriptionFindFirst(SUBSCRIBEENTRYTYPE* SubscriptionEntry, SUBSCRIPTION_CONTEXT* Context)
    {
        *(int*)Context = 0;
        int result = SubscriptionFindNext(SubscriptionEntry, Context);
        return result;
    }

    /// <summary>
    /// Third identical wrapper over `_localtime64_s`. It returns the CRT error code unchanged.
    /// </summary>
    internal unsafe static int LocalTime64C(tm* _Tm, long* _Time)
    {
        int result = _localtime64_s(_Tm, _Time);
        return result;
    }

    internal unsafe static long Time64B(long* _Time)
    {
        long result = _time64(_Time);
        return result;
    }

    /// <summary>
    /// Closes the log only when the logging setting reads exactly 1 and the file handle is
    /// non-null. The flush comes before `fclose` so buffered lines reach the file. Returns 1 in
    /// every case.
    /// </summary>
    internal unsafe static int W3CCloseLogFile()
    {
        if (GetW3CLoggingEnabled() == 1u && W3CLogFile != null)
        {
            fflush(W3CLogFile);
            fclose(W3CLogFile);
        }
        int result = 1;
        return result;
    }

    /// <summary>
    /// Destroys the abuse list by casting it to its base type `std.mb*` and calling `Destruct`.
    /// </summary>
    internal unsafe static void AbuseListDestruct(std.mc* self)
    {
        Destruct((std.mb*)self);
    }

    /// <summary>
    /// Runs the cleanup in `qot` first, then frees the memory only when bit 0 of `flags` is set.
    /// For example, flags 1 cleans up and frees, while flags 0 only cleans up. The same address is
    /// returned either way.
    /// </summary>
    internal unsafe static void* AbuseEntryDelete(ABUSE_ENTRY* entry, uint flags)
    {
        qot(entry);
        if ((flags & 1u) != 0u) {
            delete(entry);
        }
        void* result = (void*)entry;
        return result;
    }

    /// <summary>
    /// Both string wrappers treat their object as a plain string and destroy it through the string
    /// `Destruct`.
    /// </summary>
    internal unsafe static void AbuseStringDestructA(std.md* self)
    {
        Destruct((std.aj*)self);
    }

    internal unsafe static void AbuseStringDestructB(std.me* self)
    {
        Destruct((std.aj*)self);
    }

    /// <summary>
    /// Returns 1 for any address, so every event is accepted.
    /// </summary>
    internal unsafe static int AbuseRegister_ValidEvent(sbyte* IPAddress)
    {
        int result = 1;
        return result;
    }

    /// <summary>
    /// Builds the iterator in caller-supplied storage `where` from the node pointer read through
    /// `qqg`. It returns `where`, not a new object.
    /// </summary>
    internal unsafe static std.mb.iterator* AbuseListBegin(std.mb* self, std.mb.iterator* where)
    {
        AbuseListIteratorConstruct(where, *qqg(self), self);
        std.mb.iterator* result = where;
        return result;
    }

    /// <summary>
    /// Forwards to `AbuseListIteratorValue`, which reads the element through `qrh`.
    /// </summary>
    internal unsafe static std.me* AbuseListIteratorDereference(std.mb.iterator* self)
    {
        std.me* result = AbuseListIteratorValue(self);
        return result;
    }

    /// <summary>
    /// Returns the inverse of `Equal` on the two const iterators, for use as a loop's continue
    /// test.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool AbuseListIteratorNotEqual(std.mb.const_iterator* self, std.mb.const_iterator* _Right)
    {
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
    /// Tree destruction goes down through the value holder, node holder and node base, casting at
    /// each level, before the final `Destruct`.
    /// </summary>
    internal unsafe static void AbuseTreeDestruct(std.mg* self)
    {
        AbuseTreeValDestruct((std.mh*)self);
    }

    internal unsafe static void AbuseTreeValDestruct(std.mh* self)
    {
        AbuseTreeNodeDestruct((std.mi*)self);
    }

    internal unsafe static void AbuseTreeNodeDestruct(std.mi* self)
    {
        AbuseTreeNodeBaseDestruct((std.mj*)self);
    }

    internal unsafe static void AbuseTreeNodeBaseDestruct(std.mj* self)
    {
        Destruct((std.ml*)self);
    }

    /// <summary>
    /// `qqz` gives the node's stored value, and `AbuseValueKey` reinterprets the start of that
    /// value as the key string.
    /// </summary>
    internal unsafe static std.aj* AbuseNodeKey(std.mi._Node* _Pnode)
    {
        std.aj* result = AbuseValueKey(qqz(_Pnode));
        return result;
    }

    /// <summary>
    /// Treats the start of the node as the left-child link. The loop in `AbuseTreeMin` depends on
    /// that layout.
    /// </summary>
    internal unsafe static std.mi._Node** AbuseNodeLeft(std.mi._Node* _Pnode)
    {
        std.mi._Node** result = (std.mi._Node**)_Pnode;
        return result;
    }

    /// <summary>
    /// `qrc` looks up `_Keyval`, and the node it returns is wrapped into the caller's iterator
    /// storage `where`.
    /// </summary>
    internal unsafe static std.mb.iterator* AbuseListFind(std.mb* self, std.mb.iterator* where, std.aj* _Keyval)
    {
        AbuseListIteratorConstruct(where, qrc(self, _Keyval), self);
        std.mb.iterator* result = where;
        return result;
    }

    /// <summary>
    /// This walks down the child link returned by RightNodeRef until the value read through NilFlag
    /// is non-zero, and returns the last node reached. The starting node must be a real node, not
    /// the end marker.
    /// </summary>
    internal unsafe static std.mi._Node* AbuseTreeMax(std.mi._Node* _Pnode)
    {
        while (*NilFlag(*RightNodeRef(_Pnode)) == 0) {
            _Pnode = *RightNodeRef(_Pnode);
        }
        std.mi._Node* result = _Pnode;
        return result;
    }

    /// <summary>
    /// Mirrors `AbuseTreeMax` but follows left links until `NilFlag` reads nonzero. The starting
    /// node must be a real node.
    /// </summary>
    internal unsafe static std.mi._Node* AbuseTreeMin(std.mi._Node* _Pnode)
    {
        while (*NilFlag(*AbuseNodeLeft(_Pnode)) == 0) {
            _Pnode = *AbuseNodeLeft(_Pnode);
        }
        std.mi._Node* result = _Pnode;
        return result;
    }

    /// <summary>
    /// Reads the key as the first member of the stored value, so the key must stay at offset zero.
    /// </summary>
    internal unsafe static std.aj* AbuseValueKey(std.me* _Val)
    {
        std.aj* result = (std.aj*)_Val;
        return result;
    }

    internal unsafe static std.mk* AbuseAllocator(std.mk* self)
    {
        return self;
    }

    /// <summary>
    /// The count is ignored and the single node is freed with `delete`. Any cleanup of its contents
    /// must already have run through `AbuseNodeAllocatorDestroy`.
    /// </summary>
    internal unsafe static void AbuseNodeAllocatorDeallocate(std.mm* self, std.mi._Node* _Ptr, ulong __unnamed001)
    {
        delete(_Ptr);
    }

    /// <summary>
    /// The call reaches `AbuseNodeDelete` with flags 0. That runs the cleanup in `qsh` without
    /// freeing, and freeing is left to `AbuseNodeAllocatorDeallocate`.
    /// </summary>
    internal unsafe static void AbuseNodeAllocatorDestroy(std.mm* self, std.mi._Node* _Ptr)
    {
        AbuseNodeDestroy(_Ptr);
    }

    /// <summary>
    /// Binds the iterator to `_Pnode` and its owning list through `qrg`, working on the
    /// const-iterator base.
    /// </summary>
    internal unsafe static std.mb.iterator* AbuseListIteratorConstruct(std.mb.iterator* self, std.mi._Node* _Pnode, std.mb* _Plist)
    {
        qrg((std.mb.const_iterator*)self, _Pnode, _Plist);
        return self;
    }

    internal unsafe static std.me* AbuseListIteratorValue(std.mb.iterator* self)
    {
        std.me* result = qrh((std.mb.const_iterator*)self);
        return result;
    }

    /// <summary>
    /// Increment and decrement operate on the const-iterator base through `qrj` and `qrq`. They
    /// return `self`, so they behave as pre-increment and pre-decrement.
    /// </summary>
    internal unsafe static std.mb.iterator* AbuseListIteratorIncrement(std.mb.iterator* self)
    {
        AbuseListConstIteratorIncrement((std.mb.const_iterator*)self);
        std.mb.iterator* result = self;
        return result;
    }

    internal unsafe static std.mb.iterator* AbuseListIteratorDecrement(std.mb.iterator* self)
    {
        AbuseListConstIteratorDecrement((std.mb.const_iterator*)self);
        std.mb.iterator* result = self;
        return result;
    }

    internal unsafe static std.mb.const_iterator* AbuseListConstIteratorIncrement(std.mb.const_iterator* self)
    {
        qrj(self);
        std.mb.const_iterator* result = self;
        return result;
    }

    [SpecialName]
    internal unsafe static std.mk* AbuseAllocator(std.mk* self, std.mk* other)
    {
        return self;
    }

    internal unsafe static void AbuseNodePtrAllocatorDestroy(std.mn* self, std.mi._Node** _Ptr)
    {
        AbuseNodePtrDestroy(_Ptr);
    }

    internal unsafe static std.mb.const_iterator* AbuseListConstIteratorDecrement(std.mb.const_iterator* self)
    {
        qrq(self);
        std.mb.const_iterator* result = self;
        return result;
    }

    internal unsafe static std.mo* AbuseIteratorDefault(std.mo* self)
    {
        AbuseConstIteratorDefault((std.mp*)self);
        return self;
    }

    internal unsafe static std.mp* AbuseConstIteratorDefault(std.mp* self)
    {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }

    /// <summary>
    /// The constant is greater than zero, so this branch always returns it. Only a zero constant
    /// would give the fallback value of 1.
    /// </summary>
    internal unsafe static ulong AbuseAllocatorMaxSize(std.mk* self)
    {
        ulong maxCount = 384307168202282325ul;
        ulong bounded;
        if (0ul < maxCount) {
            bounded = maxCount;
        } else {
            bounded = 1ul;
        }
        ulong result = bounded;
        return result;
    }

    /// <summary>
    /// Node storage comes from `qsc` with a fixed second argument of 0.
    /// </summary>
    internal unsafe static std.mi._Node* AbuseNodeAllocatorAllocate(std.mm* self, ulong _Count)
    {
        std.mi._Node* result = qsc(_Count, 0L);
        return result;
    }

    internal unsafe static void AbuseNodePtrAllocatorConstruct(std.mn* self, std.mi._Node** _Ptr, std.mi._Node** _Val)
    {
        AbuseNodePtrConstruct(_Ptr, _Val);
    }

    internal unsafe static void AbuseNodeDestroy(std.mi._Node* _Ptr)
    {
        AbuseNodeDelete(_Ptr, 0u);
    }

    internal unsafe static void AbuseNodePtrDestroy(std.mi._Node** _Ptr)
    {
    }

    internal unsafe static std.mn* AbuseNodePtrAllocatorCopy(std.mn* self, std.mk* other)
    {
        return self;
    }

    internal unsafe static std.mm* AbuseNodeAllocatorCopy(std.mm* self, std.mk* other)
    {
        return self;
    }

    /// <summary>
    /// Places 8 bytes at `_Ptr` and copies the node pointer from `_Val` when the placement result
    /// is non-null.
    /// </summary>
    internal unsafe static void AbuseNodePtrConstruct(std.mi._Node** _Ptr, std.mi._Node** _Val)
    {
        std.mi._Node** placed;
        std.mi._Node** constructed;
        void* location = (void*)_Ptr;
        placed = (std.mi._Node**)@new(8ul, location);
        if (placed != null) {
            *(long*)placed = *(long*)_Val;
            constructed = placed;
        } else {
            constructed = null;
        }
    }

    internal unsafe static std.bs* AbuseBaseAllocatorCopy(std.bs* self, std.mk* other)
    {
        return self;
    }

    /// <summary>
    /// Same cleanup-then-optional-free pattern as `AbuseEntryDelete`: `qsh` always runs, and bit 0
    /// of `flags` decides whether `delete` follows.
    /// </summary>
    internal unsafe static void* AbuseNodeDelete(std.mi._Node* node, uint flags)
    {
        qsh(node);
        if ((flags & 1u) != 0u) {
            delete(node);
        }
        void* result = (void*)node;
        return result;
    }

    internal unsafe static long Time64C(long* _Time)
    {
        long result = _time64(_Time);
        return result;
    }

    /// <summary>
    /// Returns 1 without reading the command pack.
    /// </summary>
    internal unsafe static int LoadActivityTable(MESSAGECOMMANDPACK* MessageCommand)
    {
        int result = 1;
        return result;
    }

    /// <summary>
    /// Returns 1 for any folder, so callers always see another connection as present.
    /// </summary>
    internal unsafe static int OthersConnectedToFolder(MESSAGECOMMANDPACK* MessageCommand, sbyte* Folder)
    {
        int result = 1;
        return result;
    }

    /// <summary>
    /// Returns 0 for every command pack.
    /// </summary>
    internal unsafe static uint GetAccessFileLastModifiedDate(MESSAGECOMMANDPACK* MessageCommand)
    {
        uint result = 0u;
        return result;
    }

    /// <summary>
    /// `strcat_s` is given a fixed capacity of 1024, so `_Dest` must hold at least 1024 bytes. It
    /// returns 0 on success and a nonzero error code when the combined string does not fit.
    /// </summary>
    internal unsafe static int AppendToPathBuffer(a.cb* _Dest, sbyte* _Source)
    {
        int result = strcat_s((sbyte*)_Dest, 1024ul, _Source);
        return result;
    }

    /// <summary>
    /// Uses the notification wait timeout from `GetNotificationWaitTimeOut`. Every status other
    /// than 1 is reduced to 0, so for example 2 and -1 both come back as 0.
    /// </summary>
    internal unsafe static int WaitForAccessToBlockFile(sbyte* szBlockFileName, void** phBlockFile, int bKeepLocked, int InfiniteWait, [MarshalAs(UnmanagedType.U1)] bool DebugMode)
    {
        int status = WaitForAccessToFile_Ex(szBlockFileName, phBlockFile, bKeepLocked, InfiniteWait, GetNotificationWaitTimeOut(), DebugMode);
        if (status != 1) {
            status = 0;
        }
        int result = status;
        return result;
    }

    /// <summary>
    /// Deletes the active file first so its name is free for the move. The result of the delete is
    /// not checked, so the return value depends only on `MoveWithRetry`: 1 if the temp file was
    /// moved, 0 if not.
    /// </summary>
    internal unsafe static int ApplyChanges(sbyte* TempFileName, sbyte* ActiveFileName)
    {
        DeleteWithRetry(ActiveFileName, 1, 15);
        int result;
        int moved = MoveWithRetry(TempFileName, ActiveFileName, 1, 15);
        if (moved != 0) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// Gives 1 only when Server and ServerSession are both non-empty, the file's server and the
    /// protocols match ignoring case, and the file's session differs. For example, server "A"
    /// against "a" with equal protocols and sessions "1" and "2" gives 1. Equal sessions or an
    /// empty ServerSession give 0.
    /// </summary>
    internal unsafe static int SessionExpired(sbyte* Server, sbyte* szFileServer, sbyte* NotifyProtocol, sbyte* SessionProtocol, sbyte* szFileSession, sbyte* ServerSession)
    {
        int result;
        if (*Server != 0 && _stricmp(szFileServer, Server) == 0 && _stricmp(NotifyProtocol, SessionProtocol) == 0 && *ServerSession != 0 && _stricmp(szFileSession, ServerSession) != 0) {
            result = 1;
        } else {
            result = 0;
        }
        return result;
    }

    /// <summary>
    /// A file entry matches only if every non-empty filter agrees: Protocol, Server and IPAddress
    /// compare without case and are skipped when empty, and a PortNumber of -1 means any port.
    /// </summary>
    internal unsafe static int SessionExists(sbyte* Server, sbyte* Protocol, sbyte* IPAddress, int PortNumber, sbyte* szFileServer, sbyte* szFileProtocol, sbyte* szFileIPAddress, int FilePortNumber)
    {
        // Each later test runs only while `matches` is still 1. For example, Protocol "", Server
        // "mx", Port -1 and IP "" against a file server of "MX" gives 1.
        int matches = 1;
        if (matches != 0 && *Protocol != 0 && _stricmp(szFileProtocol, Protocol) != 0) {
            matches = 0;
        }
        if (matches != 0 && *Server != 0 && _stricmp(szFileServer, Server) != 0) {
            matches = 0;
        }
        if (matches != 0 && PortNumber != -1 && FilePortNumber != PortNumber) {
            matches = 0;
        }
        if (matches != 0 && *IPAddress != 0 && _stricmp(szFileIPAddress, IPAddress) != 0) {
            matches = 0;
        }
        int result = matches;
        return result;
    }

    /// <summary>
    /// `IPAddress` must be non-null because `strlen` reads it. With an empty address and a port of
    /// 0 or less, neither check runs and the result is 1.
    /// </summary>
    internal unsafe static int IsSelf(sbyte* IPAddress, int Port, sbyte* szFileIPAddress, int FilePortNumber)
    {
        int matches = 1;
        int hasAddress;
        if (strlen(IPAddress) > 0ul) {
            hasAddress = 1;
        } else {
            hasAddress = 0;
        }
        int portMatch;
        int addressMatch;
        int result;
        bool checkPort;
        bool checkAddress = hasAddress != 0;
        int hasPort;
        if (Port > 0) {
            hasPort = 1;
        } else {
            hasPort = 0;
        }
        checkPort = hasPort != 0;
        // Checks the address first. Its outcome then gates the port check, so a port match cannot
        // restore an address mismatch.
        if (checkAddress) {
            if (matches != 0 && _stricmp(szFileIPAddress, IPAddress) == 0) {
                addressMatch = 1;
            } else {
                addressMatch = 0;
            }
            matches = addressMatch;
        }
        // Applies only when `Port` is positive. It requires exact equality with the file's port
        // and that the address check, if it ran, has already passed.
        if (checkPort) {
            if (matches != 0 && Port == FilePortNumber) {
                portMatch = 1;
            } else {
                portMatch = 0;
            }
            matches = portMatch;
        }
        result = matches;
        return result;
    }

    /// <summary>
    /// `qsm` runs on every construction. `qso` runs only with a non-null config line, so a null
    /// line leaves just the state set by `qsm`.
    /// </summary>
    internal unsafe static NotificationEntry* NotificationEntryConstruct(NotificationEntry* entry, sbyte* szConfigFileLine)
    {
        qsm(entry);
        if (szConfigFileLine != null) {
            qso(entry, szConfigFileLine);
        }
        return entry;
    }

    internal unsafe static void NotificationEntryDestruct(NotificationEntry* entry)
    {
    }

    /// <summary>
    /// Casts the iterator to its base type and lets `qtk` return the entry inside the list node.
    /// </summary>
    internal unsafe static NotificationEntry* NotificationEntryListIteratorDereference(std.mx.mz* self)
    {
        NotificationEntry* result = qtk((std.mx.my*)self);
        return result;
    }

    /// <summary>
    /// Returns the inverse of `Equal` on the two iterators, ending loops when they reach the end
    /// iterator.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal unsafe static bool NotificationEntryListIteratorNotEqual(std.mx.my* self, std.mx.my* _Right)
    {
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
    /// Destruction goes through the value holder and node holder, casting at each level, before
    /// `Destruct` on the final base.
    /// </summary>
    internal unsafe static void NotificationEntryListDestruct(std.nb* self)
    {
        NotificationEntryListValDestruct((std.nc*)self);
    }

    internal unsafe static void NotificationEntryListValDestruct(std.nc* self)
    {
        NotificationEntryListNodeDestruct((std.nd*)self);
    }

    internal unsafe static void NotificationEntryListNodeDestruct(std.nd* self)
    {
        Destruct((std.ne*)self);
    }

    /// <summary>
    /// Treats the start of the node as its next link, which is valid only while that link is the
    /// first field.
    /// </summary>
    internal unsafe static std.nd._Node** NotificationEntryNodeNext(std.nd._Node* _Pnode)
    {
        std.nd._Node** result = (std.nd._Node**)_Pnode;
        return result;
    }

    internal unsafe static std.na* NotificationEntryAllocator(std.na* self)
    {
        return self;
    }

    [SpecialName]
    internal unsafe static std.na* NotificationEntryAllocator(std.na* self, std.na* other)
    {
        return self;
    }

    /// <summary>
    /// `qtv` records the node and its owning list. `qtw` uses that state when the iterator is
    /// advanced.
    /// </summary>
    internal unsafe static std.mx.mz* NotificationEntryListIteratorConstruct(std.mx.mz* self, std.nd._Node* _Pnode, std.mx* _Plist)
    {
        qtv((std.mx.my*)self, _Pnode, _Plist);
        return self;
    }

    internal unsafe static std.mx.mz* NotificationEntryListIteratorIncrement(std.mx.mz* self)
    {
        qtw((std.mx.my*)self);
        std.mx.mz* result = self;
        return result;
    }

    /// <summary>
    /// The count is ignored and one node is released with `delete`. It must be a node obtained from
    /// `NotificationEntryNodeAllocatorAllocate`.
    /// </summary>
    internal unsafe static void NotificationEntryNodeAllocatorDeallocate(std.nf* self, std.nd._Node* _Ptr, ulong __unnamed001)
    {
        delete(_Ptr);
    }

    /// <summary>
    /// Node storage comes from `qui` with a second argument of 0.
    /// </summary>
    internal unsafe static std.nd._Node* NotificationEntryNodeAllocatorAllocate(std.nf* self, ulong _Count)
    {
        std.nd._Node* result = qui(_Count, 0L);
        return result;
    }

    internal unsafe static void NotificationEntryNodePtrAllocatorConstruct(std.ng* self, std.nd._Node** _Ptr, std.nd._Node** _Val)
    {
        NotificationEntryNodePtrConstruct(_Ptr, _Val);
    }

    internal unsafe static void NotificationEntryNodePtrAllocatorDestroy(std.ng* self, std.nd._Node** _Ptr)
    {
        NotificationEntryNodePtrDestroy(_Ptr);
    }

    internal unsafe static std.nh* NotificationEntryIteratorDefault(std.nh* self)
    {
        NotificationEntryConstIteratorDefault((std.ni*)self);
        return self;
    }

    internal unsafe static std.ni* NotificationEntryConstIteratorDefault(std.ni* self)
    {
        DefaultConstruct((std._Iterator_base_aux*)self);
        return self;
    }

    /// <summary>
    /// Copy-constructs the entry at `_Ptr` from `*_Val` through the `Construct` overload for
    /// entries.
    /// </summary>
    internal unsafe static void NotificationEntryAllocatorConstruct(std.na* self, NotificationEntry* _Ptr, NotificationEntry* _Val)
    {
        Construct(_Ptr, _Val);
    }

    /// <summary>
    /// Runs `NotificationEntryNodeDestroy`, which calls `qup` with a second argument of 0. Freeing
    /// the memory is a separate deallocate step.
    /// </summary>
    internal unsafe static void NotificationEntryNodeAllocatorDestroy(std.nf* self, std.nd._Node* _Ptr)
    {
        NotificationEntryNodeDestroy(_Ptr);
    }

    /// <summary>
    /// The constant is positive, so this constant is always returned.
    /// </summary>
    internal unsafe static ulong NotificationEntryAllocatorMaxSize(std.na* self)
    {
        ulong maxCount = 2758185417719729ul;
        ulong bounded;
        if (0ul < maxCount) {
            bounded = maxCount;
        } else {
            bounded = 1ul;
        }
        ulong result = bounded;
        return result;
    }

    /// <summary>
    /// Appends at most `_Count` characters of `_Source`, with the same fixed 1024-byte capacity as
    /// `AppendToPathBuffer`.
    /// </summary>
    internal unsafe static int AppendToPathBufferCount(a.cb* _Dest, sbyte* _Source, ulong _Count)
    {
        int result = strncat_s((sbyte*)_Dest, 1024ul, _Source, _Count);
        return result;
    }

    internal unsafe static std.ng* NotificationEntryNodePtrAllocatorCopy(std.ng* self, std.na* other)
    {
        return self;
    }

    /// <summary>
    /// Places 8 bytes at `_Ptr` and copies the node pointer from `_Val` when the placement result
    /// is non-null.
    /// </summary>
    internal unsafe static void NotificationEntryNodePtrConstruct(std.nd._Node** _Ptr, std.nd._Node** _Val)
    {
        std.nd._Node** placed;
        std.nd._Node** constructed;
        void* location = (void*)_Ptr;
        placed = (std.nd._Node**)@new(8ul, location);
        if (placed != null) {
            *(long*)placed = *(long*)_Val;
            constructed = placed;
        } else {
            constructed = null;
        }
    }

    internal unsafe static void NotificationEntryNodePtrDestroy(std.nd._Node** _Ptr)
    {
    }

    internal unsafe static std.nf* NotificationEntryNodeAllocatorCopy(std.nf* self, std.na* other)
    {
        return self;
    }

    /// <summary>
    /// Passes 0 as the second argument of `qup`.
    /// </summary>
    internal unsafe static void NotificationEntryNodeDestroy(std.nd._Node* _Ptr)
    {
        qup(_Ptr, 0u);
    }

    internal unsafe static std.bs* NotificationEntryBaseAllocatorCopy(std.bs* self, std.na* other)
    {
        return self;
    }
}

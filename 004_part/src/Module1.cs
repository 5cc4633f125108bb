internal partial class Module1
{
    /// <summary>
    /// The result is 1 (allowed) or 0 (refused), based on the double that GetProtocolVersion
    /// returns for the request. Each comparison is a strict "greater than". A value of exactly 12.1
    /// therefore fails the 12.1 tier, and exactly 14 fails the 14 tier. For example, 14.0 passes
    /// verb 53 in namespace 4 but fails verb 55.
    /// </summary>
    internal static unsafe int NamespaceIsSupported(AS_HTTPRequest* Request, int lNS, int lVerb)
    {
        // The version is read once and reused by every comparison below. A namespace not handled
        // by the switch skips all checks and reaches the final return of 1.
        double sVersionNumber = GetProtocolVersion(Request);
        switch (lNS)
        {
            // Namespaces 4 and 16 share one block. Namespace 4 first tests its own verb list and
            // then drops into the shared verb 16/17/18 checks. Namespace 16 goes straight to the
            // shared checks.
            case 4:
            case 16:
            {
                if (lNS == 4)
                {
                    // Verbs 51, 52, 53, 54 and 56 need a version above 12.1. Verbs 24, 55 and 57
                    // need a version above 14. Any other verb continues below; for example
                    // namespace 4 with verb 17 at version 13.0 ends in the shared check and gets
                    // 0.
                    if (lVerb == 53)
                    {
                        return (sVersionNumber > 12.1) ? 1 : 0;
                    }
                    else if (lVerb == 55)
                    {
                        return (sVersionNumber > 14) ? 1 : 0;
                    }
                    else if (lVerb == 51)
                    {
                        return (sVersionNumber > 12.1) ? 1 : 0;
                    }
                    else if (lVerb == 57)
                    {
                        return (sVersionNumber > 14) ? 1 : 0;
                    }
                    else if (lVerb == 56)
                    {
                        return (sVersionNumber > 12.1) ? 1 : 0;
                    }
                    else if (lVerb == 24)
                    {
                        return (sVersionNumber > 14) ? 1 : 0;
                    }
                    else if (lVerb == 52)
                    {
                        return (sVersionNumber > 12.1) ? 1 : 0;
                    }
                    else if (lVerb == 54)
                    {
                        return (sVersionNumber > 12.1) ? 1 : 0;
                    }
                }

                // This is reached by every verb in namespace 16 and by namespace 4 verbs not
                // matched above. Verbs 16, 17 and 18 need a version above 14.
                if (lVerb == 16)
                {
                    return (sVersionNumber > 14) ? 1 : 0;
                }
                else if (lVerb == 17)
                {
                    return (sVersionNumber > 14) ? 1 : 0;
                }
                else if (lVerb == 18)
                {
                    return (sVersionNumber > 14) ? 1 : 0;
                }
                // Any other verb in namespaces 4 or 16 leaves the switch and is allowed whatever
                // the version.
                break;
            }
            case 22:
            {
                // Namespace 22 is refused outright at 12.1 or below, even for verbs that are not
                // listed. Once past this guard, every "> 12.1" test below is already true. So only
                // verbs 17, 18 and 19, which need more than 14, can still return 0. At version
                // 13.0, verb 9 gives 1 and verb 19 gives 0.
                if (sVersionNumber <= 12.1)
                {
                    return 0;
                }

                if (lVerb == 17)
                {
                    return (sVersionNumber > 14) ? 1 : 0;
                }
                else if (lVerb == 15)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 9)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 10)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 18)
                {
                    return (sVersionNumber > 14) ? 1 : 0;
                }
                else if (lVerb == 16)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 11)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 12)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 19)
                {
                    return (sVersionNumber > 14) ? 1 : 0;
                }
                else if (lVerb == 13)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 14)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 7)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 8)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 5)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                else if (lVerb == 6)
                {
                    return (sVersionNumber > 12.1) ? 1 : 0;
                }
                // An unlisted verb in namespace 22 that got past the 12.1 guard ends up allowed.
                break;
            }
            case 24:
            {
                // Namespace 24 ignores the verb entirely, so any verb at 12.2 gives 1 and any verb
                // at 12.1 gives 0.
                return (sVersionNumber > 12.1) ? 1 : 0;
            }
        }

        // This is the fall-through for unknown namespaces and for verbs with no explicit rule.
        return 1;
    }

    internal static unsafe int AS_MsgGET(AS_HTTPResponse* AS_Response)
    {
        // The constant 501 is returned without reading AS_Response.
        return 501;
    }

    internal static unsafe AS_HTTPRequest* GetEventRequest(AS_EventResponse* p)
    {
        // The request pointer is taken as the first pointer-sized field of the event response, so
        // that field must stay at offset 0.
        return *(AS_HTTPRequest**)p;
    }

    internal static unsafe void DestroyString(std.nl* p)
    {
        // The string type is reinterpreted as std.ah before destruction, so both must share the
        // same layout.
        StringDestruct((std.ah*)p);
    }

    internal static unsafe void DestroyString(std.nm* p)
    {
        StringDestruct((std.ah*)p);
    }

    /// <summary>
    /// Bit 0 of s decides whether the block itself is freed after EventResponseDestruct runs. With
    /// the bit clear, only the contents are destroyed. p is returned either way.
    /// </summary>
    internal static unsafe void* DeleteEventResponse(AS_EventResponse* p, uint s)
    {
        EventResponseDestruct(p);
        if ((s & 1u) != 0u)
        {
            delete((void*)p);
        }
        // When bit 0 was set, the returned address refers to freed memory. It is useful only as a
        // value, not to dereference.
        return (void*)p;
    }

    internal static unsafe void FreeContainerProxy(std.fr* p)
    {
        // Frees the block whose address sits in the container's first field, which is where
        // AllocContainerProxy stores it. The container itself is not freed.
        delete(*(void**)p);
    }

    internal static unsafe void FreeContainerProxy(std.np* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe std.fr* AllocContainerProxy(std.fr* p, std.fq* _Al)
    {
        // The 8-byte block holds one pointer back to the container. If @new returns null, the
        // container's first field is still written, with null.
        std._Aux_cont* proxy = (std._Aux_cont*)@new(8ul);
        if (proxy != null)
        {
            *(void**)proxy = p;
        }
        *(std._Aux_cont**)p = proxy;
        // The container pointer is returned unchanged so the call can be chained.
        return p;
    }

    internal static unsafe std.nq._Node** NextNodeRef(std.nq._Node* _Pnode)
    {
        // The node's link to its successor is its first field, so the node address doubles as the
        // address of that link.
        return (std.nq._Node**)_Pnode;
    }

    internal static unsafe void Deallocate(std.ns* p, std.nq._Node* _Ptr, ulong __unnamed001)
    {
        // The element count argument is ignored. Only the single node block is released.
        delete((void*)_Ptr);
    }

    internal static unsafe void Deallocate(std.he* p, std.gj._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe void ConstructNodePointer(std.hf* p, std.gj._Node** _Ptr, std.gj._Node** _Val)
    {
        // Copies the 8-byte pointer value from _Val. A null destination skips the write, and then
        // _Val is never read.
        if (_Ptr != null)
        {
            *(long*)_Ptr = *(long*)_Val;
        }
    }

    internal static unsafe std.nq* AllocContainerProxy(std.nq* p, std.dx* _Parg, std.nr* _Al)
    {
        std._Aux_cont* proxy = (std._Aux_cont*)@new(8ul);
        if (proxy != null)
        {
            *(void**)proxy = p;
        }
        *(std._Aux_cont**)p = proxy;
        return p;
    }

    internal static unsafe int CopyToBuffer(a.bs* _Dest, sbyte* _Source)
    {
        // strcpy_s treats 64 as the whole buffer size, terminator included. A source of 64 or more
        // characters makes it return a nonzero error code instead of 0.
        return strcpy_s((sbyte*)_Dest, 64ul, _Source);
    }

    internal static unsafe int DeleteFile(sbyte* lpFileName)
    {
        // This forwards to the ANSI DeleteFileA, whose nonzero result means the file was deleted.
        return DeleteFileA(lpFileName);
    }

    internal static unsafe MSXML2.IXMLDOMElement* GetElement(av* p)
    {
        // The interface pointer is read from offset 0 with no null test, unlike GetDocumentChecked
        // and GetAttributesChecked.
        return *(MSXML2.IXMLDOMElement**)p;
    }

    internal static unsafe void FreeContainerProxy(std.nz* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe std.nz* AllocContainerProxy(std.nz* p, std.fs* _Al)
    {
        std._Aux_cont* proxy = (std._Aux_cont*)@new(8ul);
        if (proxy != null)
        {
            *(void**)proxy = p;
        }
        *(std._Aux_cont**)p = proxy;
        return p;
    }

    internal static unsafe void Deallocate(std.ob* p, std.oa._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe void ConstructNodePointer(std.oc* p, std.oa._Node** _Ptr, std.oa._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(long*)_Ptr = *(long*)_Val;
        }
    }

    internal static unsafe std.im* ToItemList(FOLDERITEMLISTTYPE* p)
    {
        // This is a pointer reinterpretation only. No data is converted or copied.
        return (std.im*)p;
    }

    /// <summary>
    /// Storage is updated only when StringEmpty returns false. Otherwise 0 is returned without
    /// calling UpdateDeviceFolderStorage_Ex.
    /// </summary>
    internal static unsafe int UpdateDeviceFolderStorage(std.ah* storageRoot, sbyte* Postoffice, sbyte* Mailbox, sbyte* Folder, sbyte* DeviceID)
    {
        int result = 0;
        if (!StringEmpty(storageRoot))
        {
            // The final false is passed on every call, so callers cannot choose that option
            // through this wrapper.
            result = UpdateDeviceFolderStorage_Ex(storageRoot, Postoffice, Mailbox, Folder, DeviceID, false);
        }
        return result;
    }

    /// <summary>
    /// Same rule as DeleteEventResponse: FolderSyncItemDestruct always runs, and bit 0 of s decides
    /// whether the memory is freed.
    /// </summary>
    internal static unsafe void* DeleteFolderSyncItem(FOLDERSYNCITEMTYPE* p, uint s)
    {
        FolderSyncItemDestruct(p);
        if ((s & 1u) != 0u)
        {
            delete((void*)p);
        }
        return (void*)p;
    }

    /// <summary>
    /// Same rule: ItemListDestruct always runs, and bit 0 of s decides whether the memory is freed.
    /// </summary>
    internal static unsafe void* DeleteItemList(std.im* p, uint s)
    {
        ItemListDestruct(p);
        if ((s & 1u) != 0u)
        {
            delete((void*)p);
        }
        return (void*)p;
    }

    internal static unsafe int IsEmptySyncKey(sbyte* SyncKey)
    {
        // A null pointer and a zero-length string both count as empty. Any other key is decided by
        // IsInitialSyncKey, so "" gives 1 and a non-empty key gives whatever IsInitialSyncKey
        // reports.
        int result;
        if (SyncKey != null)
        {
            if (*SyncKey == 0)
            {
                result = 1;
            }
            else
            {
                result = IsInitialSyncKey(SyncKey);
            }
        }
        else
        {
            result = 1;
        }
        return result;
    }

    internal static unsafe void ResetSyncCollection(SyncCollection* p)
    {
        kkx(p, 0);
    }

    internal static int ClampWindowSize(int WindowSize)
    {
        // With a maximum of 100, an input of 50 gives 50, while 0, -5 and 150 all give 100. The
        // WindowSize > 0 test runs before the unsigned cast, so a negative value cannot wrap into
        // a large accepted size.
        uint MaximumWindowSize = AS_GetMaximumWindowSize();
        uint windowSize;
        if (WindowSize > 0 && (uint)WindowSize <= MaximumWindowSize)
        {
            windowSize = (uint)WindowSize;
        }
        else
        {
            windowSize = MaximumWindowSize;
        }
        return (int)windowSize;
    }

    internal static unsafe void FreeContainerProxy(std.fn* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe void Deallocate(std.hc* p, std.gh._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe std.gh* AllocContainerProxy(std.gh* p, std.dy* _Parg, std.gv* _Al)
    {
        std._Aux_cont* proxy = (std._Aux_cont*)@new(8ul);
        if (proxy != null)
        {
            *(void**)proxy = p;
        }
        *(std._Aux_cont**)p = proxy;
        return p;
    }

    internal static unsafe MSXML2.IXMLDOMDocument2* GetDocumentChecked(oq* p)
    {
        // A null stored document raises a COM error through _com_issue_error. It uses the same
        // code as GetAttributesChecked and InitNullPointer, so callers never get a null interface
        // back.
        MSXML2.IXMLDOMDocument2* document = *(MSXML2.IXMLDOMDocument2**)p;
        if (document == null)
        {
            _com_issue_error(-2147467261);
        }
        return document;
    }

    internal static unsafe int DNSRelease()
    {
        // The handle is set to null after FreeLibrary, so a second call does nothing. The result
        // is 1 either way.
        if (hDNSLibraryDLL != null)
        {
            FreeLibrary(hDNSLibraryDLL);
            hDNSLibraryDLL = null;
        }
        return 1;
    }

    internal static uint NTDNSEnabled()
    {
        // GetVersion must have its top bit clear. Its low 16 bits, compared as one unsigned value,
        // must also be at least 5. A low word of 0x0005 passes and 0x0004 fails.
        uint dwVersion = GetVersion();
        if (dwVersion < 2147483648u && (ushort)dwVersion >= 5u)
        {
            return 1u;
        }
        return 0u;
    }

    internal static unsafe int CopyToBuffer(a.br* _Dest, sbyte* _Source)
    {
        // This is the same copy with a 128-byte capacity, terminator included.
        return strcpy_s((sbyte*)_Dest, 128ul, _Source);
    }

    internal static unsafe long TimeNow1(long* _Time)
    {
        // _time64 returns the current time in seconds and also stores it through _Time when that
        // pointer is not null. TimeNow2 to TimeNow7 behave the same way.
        return _time64(_Time);
    }

    internal static void LoadConfiguration()
    {
        // The configuration is loaded first and both termination flags are then cleared. A
        // repeated call therefore also resets any shutdown state.
        LoadHTTPConnectorConfiguration();
        bServiceTerminating = 0;
        bServiceTerminated = 0;
    }

    internal static unsafe int LocalTime1(tm* _Tm, long* _Time)
    {
        // _localtime64_s fills _Tm with local time and returns 0 on success or an error code
        // otherwise. LocalTime2 to LocalTime4 are identical.
        return _localtime64_s(_Tm, _Time);
    }

    internal static unsafe long TimeNow2(long* _Time)
    {
        return _time64(_Time);
    }

    internal static unsafe int DebugMessageByLevel(int Level, sbyte* lpszDebugMessage)
    {
        // The cast to uint makes any negative Level a huge value that is never logged. With
        // dwDebugLogLevel 2, levels 0, 1 and 2 are logged and 3 or -1 are not. The result is
        // always 1.
        if ((uint)Level <= dwDebugLogLevel)
        {
            DebugMessage(lpszDebugMessage);
        }
        return 1;
    }

    internal static unsafe sbyte* strstr(sbyte* _Str, sbyte* _SubStr)
    {
        // The CRT substring search is returned as is: a pointer into _Str, or null when there is
        // no match.
        return CrtStrStr(_Str, _SubStr);
    }

    internal static unsafe int UtcTime1(tm* _Tm, long* _Time)
    {
        // _gmtime64_s fills _Tm with UTC rather than local fields. UtcTime2 and UtcTime3 match it.
        return _gmtime64_s(_Tm, _Time);
    }

    internal static unsafe long TimeNow3(long* _Time)
    {
        return _time64(_Time);
    }

    internal static int GetSessionTracking()
    {
        // The unsigned mode value is cast to int, so values above int.MaxValue come back negative.
        return (int)dwRPCNotificationMode;
    }

    internal static int AgentSupportsUTF8(int UserAgent)
    {
        // Every UserAgent value gets 1.
        return 1;
    }

    internal static unsafe int GetHTTPVerb(std.ah* sVerb, sbyte* lpszHeaders)
    {
        uint flag = 0u;
        if (lpszHeaders != null)
        {
            // This finds the first space character (code 32). Without a space, no verb is taken
            // and 0 is returned.
            sbyte* ptr = strchr(lpszHeaders, 32);
            if (ptr != null)
            {
                // This is the byte offset of the pointer strchr returned. When it is 3,
                // StringAssign receives the first 3 bytes of the headers.
                int index = (int)(ptr - lpszHeaders);
                // Through the unsigned cast, index 1 to 19 passes while 0, from a leading space,
                // wraps and fails. A verb of 20 or more characters is therefore refused, and sVerb
                // is left untouched whenever 0 is returned.
                if ((uint)(index - 1) <= 18u)
                {
                    StringAssign(sVerb, lpszHeaders, (ulong)index);
                    flag = 1u;
                }
            }
        }
        return (int)flag;
    }

    internal static unsafe int UnloadSMTPProvider()
    {
        // This uses the same unload-once pattern as DNSRelease, and the handle is cleared after
        // freeing.
        if (hSMTPConnectorConfigurationDLL != null)
        {
            FreeLibrary(hSMTPConnectorConfigurationDLL);
            hSMTPConnectorConfigurationDLL = null;
        }
        return 1;
    }

    internal static unsafe int FreeHTTPResponse(sbyte* Response)
    {
        // A null Response is skipped. The result is 1 in both cases.
        if (Response != null)
        {
            free((void*)Response);
        }
        return 1;
    }

    internal static unsafe int LocalTime2(tm* _Tm, long* _Time)
    {
        return _localtime64_s(_Tm, _Time);
    }

    internal static unsafe long TimeNow4(long* _Time)
    {
        return _time64(_Time);
    }

    internal static unsafe sbyte* strrchr(sbyte* _Str, int _Ch)
    {
        // The CRT call returns a pointer to the last occurrence of _Ch, or null.
        return CrtStrRChr(_Str, _Ch);
    }

    internal static unsafe int MoveFile(sbyte* lpExistingFileName, sbyte* lpNewFileName)
    {
        // This forwards to the ANSI MoveFileA, whose nonzero result means success.
        return MoveFileA(lpExistingFileName, lpNewFileName);
    }

    internal static unsafe int LocalTime3(tm* _Tm, long* _Time)
    {
        return _localtime64_s(_Tm, _Time);
    }

    internal static unsafe long MakeLocalTime(tm* _Tm)
    {
        // _mktime64 reads _Tm as local time, normalises its fields in place, and returns -1 when
        // the time cannot be represented.
        return _mktime64(_Tm);
    }

    internal static int ProcessShutdownCommand()
    {
        // The result is 1 whatever the uninitialisation does.
        HTTPMailLib_Uninit();
        return 1;
    }

    internal static int GetExpectedFolderSlashPos()
    {
        // This returns the shared global that SetExpectedFolderSlashPos writes.
        return g_ExpectedFolderSlashPos;
    }

    internal static void SetExpectedFolderSlashPos(int pos)
    {
        // Any int is stored, since there is no range check.
        g_ExpectedFolderSlashPos = pos;
    }

    internal static unsafe MSXML2.IXMLDOMNamedNodeMap* GetAttributesChecked(aq* p)
    {
        // A null map raises a COM error rather than returning null. HasAttributes tests the same
        // field without raising.
        MSXML2.IXMLDOMNamedNodeMap* attributes = *(MSXML2.IXMLDOMNamedNodeMap**)p;
        if (attributes == null)
        {
            _com_issue_error(-2147467261);
        }
        return attributes;
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool HasAttributes(aq* p)
    {
        // This is true exactly when the first 8 bytes are nonzero, the case in which
        // GetAttributesChecked does not raise.
        return *(long*)p != 0;
    }

    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool HasDocument(oq* p)
    {
        // This is the non-raising test for the field that GetDocumentChecked reads.
        return *(long*)p != 0L;
    }

    internal static unsafe int CopyCountToBuffer(a.hn* _Dest, sbyte* _Source, ulong _Count)
    {
        // strncpy_s copies at most _Count characters and always terminates. The copied text plus
        // terminator must fit in 1024 bytes.
        return strncpy_s((sbyte*)_Dest, 1024ul, _Source, _Count);
    }

    internal static unsafe int CopyToBuffer(a.hn* _Dest, sbyte* _Source)
    {
        return strcpy_s((sbyte*)_Dest, 1024ul, _Source);
    }

    internal static unsafe int CopyToBuffer(a.pj* _Dest, sbyte* _Source)
    {
        // The destination holds 16 bytes, terminator included.
        return strcpy_s((sbyte*)_Dest, 16ul, _Source);
    }

    internal static unsafe int HTTPSendData(PROTOCOL_DATA* ProtocolData, sbyte* Buffer, int BufferLength)
    {
        // It reports 1 without reading ProtocolData, Buffer or BufferLength.
        return 1;
    }

    internal static unsafe int ME_Send(PROTOCOL_DATA* ProtocolData, ulong s, sbyte* buf, int len, int flags)
    {
        // It reports 0 for any input.
        return 0;
    }

    internal static uint MAPIExEnabled()
    {
        // Always 0.
        return 0u;
    }

    internal static unsafe int LocalTime4(tm* _Tm, long* _Time)
    {
        return _localtime64_s(_Tm, _Time);
    }

    internal static unsafe long TimeNow5(long* _Time)
    {
        return _time64(_Time);
    }

    internal static unsafe int W3CCloseLogFile()
    {
        // Closing happens only when GetW3CLoggingEnabled returns exactly 1 and a file is open. The
        // result is 1 whether or not anything was closed.
        if (GetW3CLoggingEnabled() == 1u && W3CLogFile != null)
        {
            fflush(W3CLogFile);
            fclose(W3CLogFile);
        }
        return 1;
    }

    internal static unsafe int AppendToBuffer(a.hn* _Dest, sbyte* _Source)
    {
        // strcat_s appends after the existing text. The combined text plus terminator must fit in
        // 1024 bytes, or a nonzero error code is returned.
        return strcat_s((sbyte*)_Dest, 1024ul, _Source);
    }

    internal static unsafe void DestroyString(std.qc* p)
    {
        StringDestruct((std.ah*)p);
    }

    internal static unsafe void DestroyString(std.qd* p)
    {
        StringDestruct((std.ah*)p);
    }

    internal static unsafe int AbuseRegister_ValidEvent(sbyte* IPAddress)
    {
        // Every IPAddress is reported as a valid event.
        return 1;
    }

    internal static unsafe void FreeContainerProxy(std.qf* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe std.qg._Node** NextNodeRef(std.qg._Node* _Pnode)
    {
        return (std.qg._Node**)_Pnode;
    }

    internal static unsafe void Deallocate(std.qi* p, std.qg._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe std.qg* AllocContainerProxy(std.qg* p, std.dx* _Parg, std.qh* _Al)
    {
        std._Aux_cont* proxy = (std._Aux_cont*)@new(8ul);
        if (proxy != null)
        {
            *(void**)proxy = p;
        }
        *(std._Aux_cont**)p = proxy;
        return p;
    }

    internal static unsafe long TimeNow6(long* _Time)
    {
        return _time64(_Time);
    }

    /// <summary>
    /// The result is 1 without reading MessageCommand.
    /// </summary>
    internal static unsafe int LoadActivityTable(MESSAGECOMMANDPACK* MessageCommand)
    {
        return 1;
    }

    internal static unsafe int OthersConnectedToFolder(MESSAGECOMMANDPACK* MessageCommand, sbyte* Folder)
    {
        // The result is 1 for any folder.
        return 1;
    }

    internal static unsafe uint GetAccessFileLastModifiedDate(MESSAGECOMMANDPACK* MessageCommand)
    {
        // The result is 0 for any MessageCommand.
        return 0u;
    }

    internal static unsafe int LogNotification(sbyte* clientIP, int PortNo, sbyte* Notification)
    {
        // The result is 0 for every client, port and notification.
        return 0;
    }

    internal static unsafe int ApplyChanges(sbyte* TempFileName, sbyte* ActiveFileName)
    {
        // The active file is deleted first so the move has a free target. The delete's result is
        // ignored, so a missing active file does not stop the move.
        DeleteWithRetry(ActiveFileName, 1, 15);
        int result;
        // Only the move decides the outcome: 1 when MoveWithRetry reports nonzero, otherwise 0.
        if (MoveWithRetry(TempFileName, ActiveFileName, 1, 15) == 0)
        {
            result = 0;
        }
        else
        {
            result = 1;
        }
        return result;
    }

    internal static unsafe int SessionExpired(sbyte* Server, sbyte* szFileServer, sbyte* NotifyProtocol, sbyte* SessionProtocol, sbyte* szFileSession, sbyte* ServerSession)
    {
        // All five tests must hold: Server not empty, file server equal to Server, protocols
        // equal, ServerSession not empty, and the file's session different. For example, same
        // server and protocol with sessions "A" and "B" gives 1. An empty ServerSession always
        // gives 0. Comparisons ignore case.
        if (*Server != 0 && _stricmp(szFileServer, Server) == 0 && _stricmp(NotifyProtocol, SessionProtocol) == 0 && *ServerSession != 0 && _stricmp(szFileSession, ServerSession) != 0)
        {
            return 1;
        }
        return 0;
    }

    internal static unsafe int SessionExists(sbyte* Server, sbyte* Protocol, sbyte* IPAddress, int PortNumber, sbyte* szFileServer, sbyte* szFileProtocol, sbyte* szFileIPAddress, int FilePortNumber)
    {
        // An empty Server, a PortNumber of -1 and an empty IPAddress each act as a wildcard for
        // their test. Protocol and szFileProtocol take no part in the result. Server "X" with port
        // -1 and an empty IP matches any file whose server is "x".
        int result = 1;
        if (*Server != 0 && _stricmp(szFileServer, Server) != 0)
        {
            result = 0;
        }
        else if (PortNumber != -1 && FilePortNumber != PortNumber)
        {
            result = 0;
        }
        else if (*IPAddress != 0 && _stricmp(szFileIPAddress, IPAddress) != 0)
        {
            result = 0;
        }
        return result;
    }

    internal static unsafe void FreeContainerProxy(std.qs* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe std.qs* AllocContainerProxy(std.qs* p, std.qr* _Al)
    {
        std._Aux_cont* proxy = (std._Aux_cont*)@new(8ul);
        if (proxy != null)
        {
            *(void**)proxy = p;
        }
        *(std._Aux_cont**)p = proxy;
        return p;
    }

    internal static unsafe void Deallocate(std.qu* p, std.qt._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe void ConstructNodePointer(std.qv* p, std.qt._Node** _Ptr, std.qt._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(long*)_Ptr = *(long*)_Val;
        }
    }

    internal static unsafe int DAV_IsRootFolderRequest(std.ah* VDir, sbyte* Request)
    {
        // A null Request counts as a root-folder request and gives 1.
        int result = 1;
        if (Request != null)
        {
            result = RequestURLStartsWith(VDir, Request, true);
        }
        return result;
    }

    internal static unsafe int CALDAV_GetMailboxFromRequest(sbyte* Request, sbyte* Mailbox, int cbMailbox)
    {
        // The result is 1 without writing Mailbox.
        return 1;
    }

    internal static unsafe int GetStoreItemAsVCALENDAR(sbyte* Postoffice, sbyte* Mailbox, sbyte* Folder, sbyte* ItemID, sbyte** Data)
    {
        // The result is 1 and *Data is not set.
        return 1;
    }

    internal static unsafe int DeleteStoreItem(sbyte* Postoffice, sbyte* Mailbox, sbyte* Folder, sbyte* ItemID, int MessageClass)
    {
        int result = 0;
        // If the folder cannot be opened, 0 is returned and nothing is saved. Once it is open,
        // both saves and the close run even when the delete fails, and the result is the delete's
        // own value.
        if (StoreFolder_Open(Postoffice, Mailbox, Folder, MessageClass, 1) != 0)
        {
            result = StoreFolder_DeleteItem(ItemID);
            StoreFolder_Save(1);
            Store_Save(1);
            StoreFolder_Close();
        }
        return result;
    }

    internal static unsafe int CreateStoreItemsFromVCALENDAR(sbyte* Postoffice, sbyte* Mailbox, sbyte* Folder, sbyte* Data, int UpdateMode, sbyte* ItemID, sbyte** NewItemID, STOREINDEXTYPE* pStoreIndex, uint* dwLastModified)
    {
        // Events are always created first. When the data has tasks and VTODO_GetStatus is nonzero,
        // the task result replaces the event result, so an event result of 1 with a task result of
        // 0 yields 0.
        int result = CreateEventsFromVCALENDAR(Postoffice, Mailbox, Folder, Data, UpdateMode, ItemID, NewItemID, dwLastModified);
        if (HasTasksInCalendar(Data) != 0 && VTODO_GetStatus() != 0)
        {
            result = ProcessStoreTasksFromVCALENDAR(Postoffice, Mailbox, Folder, Data, UpdateMode, ItemID, NewItemID, pStoreIndex, dwLastModified);
        }
        return result;
    }

    internal static unsafe int UtcTime2(tm* _Tm, long* _Time)
    {
        return _gmtime64_s(_Tm, _Time);
    }

    internal static unsafe _bstr_t* InitBstr(_bstr_t* p)
    {
        *(long*)p = 0L;
        // With its internal pointer zeroed, the object starts out holding no string.
        return p;
    }

    internal static unsafe void DestroyNamespaceArray(NSArrayType* p)
    {
        // The array is reinterpreted as std.rk for destruction, which needs matching layouts.
        NamespaceArrayDestruct((std.rk*)p);
    }

    internal static unsafe int PublishDualContentInCalendars(MESSAGECOMMANDPACK* MessageCommand)
    {
        // The result is 0 for any MessageCommand.
        return 0;
    }

    internal static unsafe int ReportTasksInCalendarContainer(MESSAGECOMMANDPACK* MessageCommand)
    {
        return 0;
    }

    internal static int IsStoreItem(int ObjectClass)
    {
        // Classes 0 to 5 are store items. Any other value, including negatives, gives 0.
        return ObjectClass switch
        {
            0 or 1 or 2 or 3 or 4 or 5 => 1,
            _ => 0,
        };
    }

    internal static unsafe int DAVQueryMatch_DateRange(DAVQUERY* dq, sbyte* szID, sbyte* szUID)
    {
        // Every query matches, whatever dq, szID and szUID hold.
        return 1;
    }

    internal static unsafe int CalDAV_HTTPMsgACL(RequestAttributes* requestInfo, MESSAGECOMMANDPACK* MessageCommand, std.ah* Response, sbyte* charset)
    {
        // The result is 2 and Response is not written.
        return 2;
    }

    internal static unsafe ap* InitNullPointer(ap* p, int @null)
    {
        *(long*)p = 0L;
        // The pointer is cleared before the check, so p already holds null if the COM error is
        // raised for a nonzero @null.
        if (@null != 0)
        {
            _com_issue_error(-2147467261);
        }
        return p;
    }

    internal static unsafe void FreeContainerProxy(std.rs* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe void FreeContainerProxy(std.rt* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe void FreeContainerProxy(std.rv* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe void FreeContainerProxy(std.rx* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe std.ry._Node** NextNodeRef(std.ry._Node* _Pnode)
    {
        // Same first-field link rule as the other NextNodeRef overloads.
        return (std.ry._Node**)_Pnode;
    }

    internal static unsafe std.rx* AllocContainerProxy(std.rx* p, std.rw* _Al)
    {
        std._Aux_cont* proxy = (std._Aux_cont*)@new(8ul);
        if (proxy != null)
        {
            *(void**)proxy = p;
        }
        *(std._Aux_cont**)p = proxy;
        return p;
    }

    internal static unsafe void Deallocate(std.sd* p, std.sa._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe void Deallocate(std.se* p, std.ry._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe std.rz._Node** NextNodeRef(std.rz._Node* _Pnode)
    {
        return (std.rz._Node**)_Pnode;
    }

    internal static unsafe void Deallocate(std.sg* p, std.rz._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe void Deallocate(std.ru* p, AttendeeEntry* _Ptr, ulong __unnamed001)
    {
        // This frees one attendee entry block. The count argument is ignored here too.
        delete((void*)_Ptr);
    }

    internal static unsafe std.ry* AllocContainerProxy(std.ry* p, std.dx* _Parg, std.sb* _Al)
    {
        std._Aux_cont* proxy = (std._Aux_cont*)@new(8ul);
        if (proxy != null)
        {
            *(void**)proxy = p;
        }
        *(std._Aux_cont**)p = proxy;
        return p;
    }

    internal static unsafe int UtcTime3(tm* _Tm, long* _Time)
    {
        return _gmtime64_s(_Tm, _Time);
    }

    internal static unsafe long TimeNow7(long* _Time)
    {
        return _time64(_Time);
    }

    internal static unsafe void DestroyMessageObject(MESSAGEOBJECTTYPE* p)
    {
        // Only the contents are destroyed, and the block itself is not freed.
        MessageObjectDestruct(p);
    }

    internal static unsafe int DAV_MsgUNLOCK(MESSAGECOMMANDPACK* MessageCommand, std.ah* Response)
    {
        // The result is 0 without touching Response.
        return 0;
    }

    internal static int DAV_DirectoryBrowse()
    {
        // Always 1.
        return 1;
    }

    internal static unsafe int DAV_MsgCOPY(MESSAGECOMMANDPACK* MessageCommand, std.ah* Response)
    {
        // COPY reuses the MOVE handler, with the third argument 1 as the only difference.
        return DAV_MsgMOVE(MessageCommand, Response, 1);
    }

    internal static int Directory_FindClose()
    {
        // Always 1.
        return 1;
    }

    internal static unsafe int GetPropertyType(sbyte* PropertyName)
    {
        // Every property name gets type 8.
        return 8;
    }

    internal static unsafe uint FileDataTimeoutCheckThread(void* lpFileDataCache)
    {
        // The argument is cast to FileDataCache* and checked once. The exit value is 1 after that
        // single pass.
        FileDataCacheTimeoutCheck((FileDataCache*)lpFileDataCache);
        return 1u;
    }

    internal static unsafe void FreeContainerProxy(std.sp* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe std.sq._Node** NextNodeRef(std.sq._Node* _Pnode)
    {
        return (std.sq._Node**)_Pnode;
    }

    internal static unsafe void Deallocate(std.st* p, std.sq._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe std.sq* AllocContainerProxy(std.sq* p, std.dx* _Parg, std.sr* _Al)
    {
        std._Aux_cont* proxy = (std._Aux_cont*)@new(8ul);
        if (proxy != null)
        {
            *(void**)proxy = p;
        }
        *(std._Aux_cont**)p = proxy;
        return p;
    }

    /// <summary>
    /// Each search starts after the replacement just made, so a replacement that holds the search
    /// text is not found again. The loop ends when StringFind returns the value stored at
    /// StringNpos.
    /// </summary>
    internal static unsafe void String_FindReplace(std.ah* source, std.ah* find, std.ah* replace)
    {
        ulong num;
        // For source "aXa", find "a" and replace "aa": the first match is 0, giving "aaXa". The
        // next search starts at 0+2=2, finds 3 and gives "aaXaa". The search from 5 finds nothing.
        if ((long)(num = StringFind(source, find, 0ul)) != *(long*)StringNpos)
        {
            do
            {
                StringReplace(source, num, StringSize(find), replace);
                num = StringFind(source, find, num + StringSize(replace));
            }
            while ((long)num != *(long*)StringNpos);
        }
    }

    /// <summary>
    /// Returns null if allocation fails. If MessageCommandPackConstruct throws, the raw block is
    /// freed before the exception is rethrown, so a failed construction leaks nothing.
    /// </summary>
    internal static unsafe MESSAGECOMMANDPACK* MessageCommandPack_Alloc(int Context)
    {
        // A fixed 106016-byte block is requested for MESSAGECOMMANDPACK, so that size must match
        // the structure.
        MESSAGECOMMANDPACK* memory = (MESSAGECOMMANDPACK*)@new(106016ul);
        if (memory == null)
        {
            return null;
        }
        try
        {
            // The constructor's returned pointer is handed back to the caller, who then owns the
            // block.
            return MessageCommandPackConstruct(memory, Context);
        }
        catch
        {
            delete((void*)memory);
            throw;
        }
    }

    internal static unsafe int UnLoadNotificationProviderConfiguration()
    {
        // Same unload-once pattern. fpNotifyRemote is cleared even when no library was loaded, so
        // the pointer cannot outlive this call.
        if (hNotificationDLLHandle != null)
        {
            FreeLibrary(hNotificationDLLHandle);
            hNotificationDLLHandle = null;
        }
        fpNotifyRemote = null;
        return 1;
    }

    internal static unsafe int ParseGenericNotification(ME_NOTIFICATION_TYPE* notificationStruct)
    {
        // The first pointer field of the notification structure is passed as the data to parse, so
        // that field must stay at offset 0.
        return ParseGenericNotificationData(notificationStruct, *(sbyte**)notificationStruct);
    }

    internal static unsafe void DestroyString(std.ta* p)
    {
        StringDestruct((std.ah*)p);
    }

    internal static unsafe void DestroyString(std.tb* p)
    {
        StringDestruct((std.ah*)p);
    }

    internal static unsafe void FreeContainerProxy(std.td* p)
    {
        delete(*(void**)p);
    }

    internal static unsafe std.te._Node** NextNodeRef(std.te._Node* _Pnode)
    {
        return (std.te._Node**)_Pnode;
    }

    internal static unsafe void Deallocate(std.tg* p, std.te._Node* _Ptr, ulong __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static unsafe void* MIDL_user_allocate(ulong len)
    {
        // The MIDL-generated RPC stubs call this pair. Memory from MIDL_user_allocate must be
        // released with MIDL_user_free, since both map to malloc and free.
        return malloc(len);
    }

    internal static unsafe void MIDL_user_free(void* ptr)
    {
        free(ptr);
    }

    internal static unsafe int GetPhysicalStorePath(sbyte* AccountName, sbyte* MailboxName, sbyte* FolderPath, sbyte* MessagePath, int DestinationSize)
    {
        // A null fourth argument is passed and DestinationSize is forwarded unchanged. The result
        // is whatever GetPhysicalMessageFileName_Ex2 returns.
        return GetPhysicalMessageFileName_Ex2(AccountName, MailboxName, FolderPath, null, MessagePath, DestinationSize);
    }
}

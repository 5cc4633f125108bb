/*
 * Gathers small native helpers that the program calls through one static class. CheckError and the
 * XML DOM pointer helpers turn failed HRESULTs and null interface pointers into errors. The
 * _bstr_t helpers share one reference-counted data block between wrappers and release it on Free.
 * The container helpers build iterators over node lists and walk nodes for those lists. Logging
 * gates messages by level through the static DebugLogFile, hLogDebugMutex and dwDebugLogLevel
 * state. FreeConfiguration unloads the configuration and store libraries whose handles are held in
 * static fields.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

internal partial class Module1
{
	/// <summary>
	/// Only a negative value counts as failure, so zero and positive success codes return quietly.
	/// For example, hr = 0 or hr = 1 returns, while hr = -5 is passed to _com_issue_error.
	/// </summary>
	internal unsafe static void CheckError(int hr)
	{
		if (hr < 0)
		{
			_com_issue_error(hr);
		}
	}

	/// <summary>
	/// Copy construction of a _bstr_t shares the source's reference-counted data block instead of
	/// duplicating the string. The count is raised once through AddRef so both wrappers own a
	/// reference.
	/// </summary>
	[SpecialName]
	internal unsafe static _bstr_t* CopyConstruct(_bstr_t* t, _bstr_t* s)
	{
		*(long*)t = *(long*)s;
		// Without this AddRef, a Free on either copy would drop a reference that the other copy
		// still relies on, because Free calls Release on the shared block.
		AddRef(t);
		return t;
	}

	/// <summary>
	/// An empty wrapper, whose first 8 bytes are zero, is skipped. Otherwise the call goes to the
	/// data block's own AddRef.
	/// </summary>
	internal unsafe static void AddRef(_bstr_t* s)
	{
		if (*(long*)s != 0L)
		{
			AddRef(*(_bstr_t.Data_t**)s);
		}
	}

	/// <summary>
	/// Releases the operating-system critical section that s points to by viewing it as the raw
	/// structure. It returns 0 whatever happens.
	/// </summary>
	internal unsafe static int Term(ATL.CComCriticalSection* s)
	{
		DeleteCriticalSection((_RTL_CRITICAL_SECTION*)s);
		return 0;
	}

	/// <summary>
	/// These allocator and empty-type constructors have no fields to set, so they return the
	/// address they were given.
	/// </summary>
	internal unsafe static ATL.CAtlReleaseManagedClassFactories* DefaultConstruct(ATL.CAtlReleaseManagedClassFactories* s)
	{
		return s;
	}

	[SpecialName]
	internal unsafe static std.bf* CopyConstruct(std.bf* s, std.bf* t)
	{
		return s;
	}

	/// <summary>
	/// Placement form: the size is ignored and the caller's address comes back unchanged, so no
	/// memory is allocated here.
	/// </summary>
	internal unsafe static void* @new(ulong P_0, void* _Where)
	{
		void* result = _Where;
		return result;
	}

	internal unsafe static void delete(void* P_0, void* P_1)
	{
	}

	/// <summary>
	/// Stores the container pointer in the first 8 bytes of the auxiliary record. pki reads it back
	/// from the same place.
	/// </summary>
	internal unsafe static std._Aux_cont* Construct(std._Aux_cont* s, std._Container_base_aux* _Pcont)
	{
		*(long*)s = (long)_Pcont;
		std._Aux_cont* result = s;
		return result;
	}

	internal unsafe static std._Container_base_aux* DefaultConstruct(std._Container_base_aux* s)
	{
		return s;
	}

	internal unsafe static void pgc(std._Container_base_aux* s)
	{
	}

	/// <summary>
	/// A zero first word marks an iterator that is tied to no container. pgg tests for exactly
	/// this.
	/// </summary>
	internal unsafe static std._Iterator_base_aux* DefaultConstruct(std._Iterator_base_aux* s)
	{
		*(long*)s = 0L;
		std._Iterator_base_aux* result = s;
		return result;
	}

	/// <summary>
	/// Copies the container's first word into the iterator, linking it to whatever that word refers
	/// to.
	/// </summary>
	internal unsafe static void pge(std._Iterator_base_aux* s, std._Container_base_aux* _Pcont)
	{
		*(long*)s = *(long*)_Pcont;
	}

	/// <summary>
	/// Two iterator bases are equal only when their first 8 bytes match. Nothing beyond that word
	/// is compared.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool Equal(std._Iterator_base_aux* s, std._Iterator_base_aux* _Other)
	{
		int num;
		if (*(long*)s == *(long*)_Other)
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		bool result = (byte)num != 0;
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pgg(std._Iterator_base_aux* s)
	{
		int num;
		if (*(long*)s != 0L)
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		bool result = (byte)num != 0;
		return result;
	}

	/// <summary>
	/// Destruction passes through a chain of casts over one address. Each overload reinterprets the
	/// same object as the next layer down.
	/// </summary>
	internal unsafe static void Destruct(std.dq* s)
	{
		Destruct((std.dp*)s);
	}

	/// <summary>
	/// True exactly when php reports zero for the list.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pgy(std.dp* s)
	{
		int num;
		if (php(s) == 0L)
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		bool result = (byte)num != 0;
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool NotEqual(std.dp.const_iterator* s, std.dp.const_iterator* _Right)
	{
		int num;
		// Inequality is defined as the negation of Equal, so the two can never disagree.
		if (!Equal(s, _Right))
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		bool result = (byte)num != 0;
		return result;
	}

	/// <summary>
	/// Chain ds → dt → du → dv → dx. Every step reuses the same pointer, so each layer must sit at
	/// offset zero of the one above it.
	/// </summary>
	internal unsafe static void Destruct(std.ds* s)
	{
		Destruct((std.dt*)s);
	}

	internal unsafe static void Destruct(std.dt* s)
	{
		Destruct((std.du*)s);
	}

	internal unsafe static void Destruct(std.du* s)
	{
		Destruct((std.dv*)s);
	}

	internal unsafe static void Destruct(std.dv* s)
	{
		Destruct((std.dx*)s);
	}

	/// <summary>
	/// The comparator object s is ignored. Ordering comes entirely from rud on the two keys.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool Less(std.bj* s, std.aj* _Left, std.aj* _Right)
	{
		bool result = rud(_Left, _Right);
		return result;
	}

	internal unsafe static std.dw* DefaultConstruct(std.dw* s)
	{
		return s;
	}

	/// <summary>
	/// The key's address is taken from pih's result without being copied.
	/// </summary>
	internal unsafe static std.aj* NodeKey(std.du._Node* _Pnode)
	{
		std.aj* result = AddressOf(pih(_Pnode));
		return result;
	}

	/// <summary>
	/// The node's address is also the address of its first field, so this link sits at offset zero.
	/// </summary>
	internal unsafe static std.du._Node** LeftNodeRef(std.du._Node* _Pnode)
	{
		std.du._Node** result = (std.du._Node**)_Pnode;
		return result;
	}

	/// <summary>
	/// Builds the iterator in caller-supplied storage t from the node pointer stored at pim(s). It
	/// returns t so calls can chain.
	/// </summary>
	internal unsafe static std.dp.iterator* Begin(std.dp* s, std.dp.iterator* t)
	{
		Construct(t, *(std.du._Node**)pim(s), s);
		std.dp.iterator* result = t;
		return result;
	}

	/// <summary>
	/// pil locates the node for the key, and the iterator is then built around that node and the
	/// owning list.
	/// </summary>
	internal unsafe static std.dp.iterator* Find(std.dp* s, std.dp.iterator* t, std.aj* _Keyval)
	{
		Construct(t, pil(s, _Keyval), s);
		std.dp.iterator* result = t;
		return result;
	}

	internal unsafe static std.aj* AddressOf(std.aj* _Val)
	{
		std.aj* result = _Val;
		return result;
	}

	/// <summary>
	/// The iterator is built through the const_iterator view of the same memory, which assumes both
	/// types share one layout.
	/// </summary>
	internal unsafe static std.dp.iterator* Construct(std.dp.iterator* s, std.du._Node* _Pnode, std.dp* _Plist)
	{
		piu((std.dp.const_iterator*)s, _Pnode, _Plist);
		return s;
	}

	/// <summary>
	/// Steps through piv on the const view and returns the same iterator, not a copy.
	/// </summary>
	internal unsafe static std.dp.iterator* phy(std.dp.iterator* s)
	{
		piv((std.dp.const_iterator*)s);
		std.dp.iterator* result = s;
		return result;
	}

	/// <summary>
	/// The element count is ignored. The block is freed with a single delete.
	/// </summary>
	internal unsafe static void Deallocate(std.bs* s, std._Aux_cont* _Ptr, ulong __unnamed001)
	{
		delete((void*)_Ptr);
	}

	[SpecialName]
	internal unsafe static std.dw* CopyConstruct(std.dw* s, std.dw* t)
	{
		return s;
	}

	internal unsafe static void Deallocate(std.dy* s, std.du._Node* _Ptr, ulong __unnamed001)
	{
		delete((void*)_Ptr);
	}

	internal unsafe static void DestroyNodePointer(std.dz* s, std.du._Node** _Ptr)
	{
		DestroyNodePointer(_Ptr);
	}

	internal unsafe static std.dp.const_iterator* piv(std.dp.const_iterator* s)
	{
		pjg(s);
		std.dp.const_iterator* result = s;
		return result;
	}

	internal unsafe static std.ea* DefaultConstruct(std.ea* s)
	{
		DefaultConstruct((std.eb*)s);
		return s;
	}

	internal unsafe static std.eb* DefaultConstruct(std.eb* s)
	{
		DefaultConstruct((std._Iterator_base_aux*)s);
		return s;
	}

	/// <summary>
	/// The constant is nonzero, so the comparison always yields the constant itself and the
	/// fallback of 1 is never chosen.
	/// </summary>
	internal unsafe static ulong MaxSize(std.dw* s)
	{
		ulong num = 461168601842738790uL;
		ulong result = ((0uL < num) ? num : 1uL);
		return result;
	}

	/// <summary>
	/// The count goes to pjw with no placement hint.
	/// </summary>
	internal unsafe static std.du._Node* Allocate(std.dy* s, ulong _Count)
	{
		std.du._Node* result = pjw(_Count, null);
		return result;
	}

	internal unsafe static std.du._Node* TreeMax(std.du._Node* _Pnode)
	{
		// Follows the link returned by RightNodeRef until the next node carries a nonzero flag from
		// NilFlag. The walk stops on the last node before that flag. It assumes the chain ends at
		// such a flagged node, or the loop would not end.
		while (*NilFlag(*(std.du._Node**)RightNodeRef(_Pnode)) == 0L)
		{
			_Pnode = *(std.du._Node**)RightNodeRef(_Pnode);
		}
		// If the first link already leads to a flagged node, the starting node is returned without
		// moving.
		std.du._Node* result = _Pnode;
		return result;
	}

	internal unsafe static std.du._Node* TreeMin(std.du._Node* _Pnode)
	{
		// Same walk as TreeMax but along the link from NextNodeRef, the node's first field.
		while (*NilFlag(*(std.du._Node**)LeftNodeRef(_Pnode)) == 0L)
		{
			_Pnode = *(std.du._Node**)LeftNodeRef(_Pnode);
		}
		// As with TreeMax, a node whose first link leads straight to a flagged node is its own
		// result.
		std.du._Node* result = _Pnode;
		return result;
	}

	/// <summary>
	/// The allocator argument plays no part. The work is done by the one-argument DestroyNode.
	/// </summary>
	internal unsafe static void DestroyNode(std.dy* s, std.du._Node* _Ptr)
	{
		DestroyNode(_Ptr);
	}

	internal unsafe static void ConstructNodePointer(std.dz* s, std.du._Node** _Ptr, std.du._Node** _Val)
	{
		ConstructNodePointer(_Ptr, _Val);
	}

	internal unsafe static std.dp.const_iterator* pjf(std.dp.const_iterator* s)
	{
		pjq(s);
		std.dp.const_iterator* result = s;
		return result;
	}

	internal unsafe static std._Aux_cont* Allocate(std.bs* s, ulong _Count)
	{
		std._Aux_cont* result = pka(_Count, null);
		return result;
	}

	internal unsafe static void DestroyNodePointer(std.du._Node** _Ptr)
	{
	}

	/// <summary>
	/// Equal pointers skip the exchange, so swapping a byte with itself leaves it unchanged. For
	/// example, with *_Left = 3 and *_Right = 5 the values end as 5 and 3.
	/// </summary>
	internal unsafe static void Swap(sbyte* _Left, sbyte* _Right)
	{
		if (_Left != _Right)
		{
			sbyte b = *_Left;
			*_Left = *_Right;
			*_Right = b;
		}
	}

	internal unsafe static std.dz* CopyConstruct(std.dz* s, std.dw* t)
	{
		return s;
	}

	internal unsafe static std.dy* CopyConstruct(std.dy* s, std.dw* t)
	{
		return s;
	}

	/// <summary>
	/// Flag 0 runs the destructor without freeing the storage, so the node memory has to be
	/// released separately, for example through Deallocate.
	/// </summary>
	internal unsafe static void DestroyNode(std.du._Node* _Ptr)
	{
		DeletingDestruct(_Ptr, 0u);
	}

	internal unsafe static void ConstructNodePointer(std.du._Node** _Ptr, std.du._Node** _Val)
	{
		void* @as = _Ptr;
		std.du._Node** ptr = (std.du._Node**)@new(8uL, @as);
		std.du._Node** result;
		if (ptr != null)
		{
			*(long*)ptr = *(long*)_Val;
			result = ptr;
		}
		else
		{
			result = null;
		}
	}

	internal unsafe static std.bs* CopyConstruct(std.bs* s, std.dw* t)
	{
		return s;
	}

	/// <summary>
	/// Bit 0 of t decides whether the storage is freed after destruction: t = 0 only destructs,
	/// while t = 1 also deletes. s is returned in both cases, and after a delete it must not be
	/// dereferenced.
	/// </summary>
	internal unsafe static void* DeletingDestruct(std.du._Node* s, uint t)
	{
		Destruct(s);
		if ((t & 1) != 0)
		{
			delete((void*)s);
		}
		void* result = s;
		return result;
	}

	/// <summary>
	/// Each library handle is freed only if it is set, then reset to null, so a second call finds
	/// nothing to free. The result is 1 every time.
	/// </summary>
	internal unsafe static int FreeConfiguration()
	{
		if (hAddressMapDLLHandle != null)
		{
			FreeLibrary(hAddressMapDLLHandle);
			hAddressMapDLLHandle = null;
		}
		if (hPostofficeConnectorConfigurationDLL != null)
		{
			FreeLibrary(hPostofficeConnectorConfigurationDLL);
			hPostofficeConnectorConfigurationDLL = null;
		}
		if (hIMAPConnectorConfigurationDLL != null)
		{
			FreeLibrary(hIMAPConnectorConfigurationDLL);
			hIMAPConnectorConfigurationDLL = null;
		}
		if (hDirectoryDLLHandle != null)
		{
			FreeLibrary(hDirectoryDLLHandle);
			hDirectoryDLLHandle = null;
		}
		if (hListServerConnectorConfigurationDLL != null)
		{
			FreeLibrary(hListServerConnectorConfigurationDLL);
			hListServerConnectorConfigurationDLL = null;
		}
		if (hIMAPConnectorStoreDLL != null)
		{
			FreeLibrary(hIMAPConnectorStoreDLL);
			hIMAPConnectorStoreDLL = null;
		}
		return 1;
	}

	/// <summary>
	/// The destination is treated as a 2048-byte buffer. strcpy_s returns zero on success and an
	/// error code when the source and its terminator do not fit, so a 2048-character source fails.
	/// </summary>
	internal unsafe static int CopyToBuffer(a.di* _Dest, sbyte* _Source)
	{
		int result = strcpy_s((sbyte*)_Dest, 2048uL, _Source);
		return result;
	}

	/// <summary>
	/// Same as the overload above, but with a 1024-byte capacity.
	/// </summary>
	internal unsafe static int CopyToBuffer(a.cb* _Dest, sbyte* _Source)
	{
		int result = strcpy_s((sbyte*)_Dest, 1024uL, _Source);
		return result;
	}

	/// <summary>
	/// Fills _Tm with the local broken-down time for *_Time and returns the CRT error code, which
	/// is zero on success.
	/// </summary>
	internal unsafe static int pkg(tm* _Tm, long* _Time)
	{
		int result = _localtime64_s(_Tm, _Time);
		return result;
	}

	/// <summary>
	/// Returns the current time in seconds since the epoch and also stores it in *_Time when that
	/// pointer is non-null.
	/// </summary>
	internal unsafe static long pkh(long* _Time)
	{
		long result = _time64(_Time);
		return result;
	}

	/// <summary>
	/// Calls the ANSI CreateDirectoryA. Like that API, it returns nonzero on success.
	/// </summary>
	internal unsafe static int CreateDirectory(sbyte* lpPathName, _SECURITY_ATTRIBUTES* lpSecurityAttributes)
	{
		int result = CreateDirectoryA(lpPathName, lpSecurityAttributes);
		return result;
	}

	/// <summary>
	/// Returns 1 while a log file object is held and 0 otherwise.
	/// </summary>
	internal unsafe static int DebugLogFileIsOpen()
	{
		int num;
		if (DebugLogFile != null)
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		int result = num;
		return result;
	}

	/// <summary>
	/// Treats the presence of the debug mutex handle as the sign that logging has been set up.
	/// </summary>
	internal unsafe static int DebugIsInitalised()
	{
		int num;
		if (hLogDebugMutex != null)
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		int result = num;
		return result;
	}

	/// <summary>
	/// Sends the message with no command pack and without any level check.
	/// </summary>
	internal unsafe static void DebugMessage(sbyte* lpszDebugMessage)
	{
		DebugMessageCommand(lpszDebugMessage, null);
	}

	internal unsafe static int DebugMessageByLevel(int Level, sbyte* lpszDebugMessage)
	{
		int result = DebugMessageCommandByLevel(Level, lpszDebugMessage, null);
		return result;
	}

	/// <summary>
	/// The level is compared as an unsigned value. With dwDebugLogLevel = 3, level 2 is written,
	/// while level -1 becomes 4294967295 and is dropped. The method returns 1 whether or not the
	/// message was written.
	/// </summary>
	internal unsafe static int DebugMessageCommandByLevel(int Level, sbyte* lpszDebugMessage, MESSAGECOMMANDPACK* lpMessageCommand)
	{
		if ((uint)Level <= dwDebugLogLevel)
		{
			DebugMessageCommand(lpszDebugMessage, lpMessageCommand);
		}
		return 1;
	}

	/// <summary>
	/// Thin forwarders, to sta for strchr and to stb for strstr.
	/// </summary>
	internal unsafe static sbyte* strchr(sbyte* _Str, int _Ch)
	{
		sbyte* result = sta(_Str, _Ch);
		return result;
	}

	internal unsafe static sbyte* strstr(sbyte* _Str, sbyte* _SubStr)
	{
		sbyte* result = stb(_Str, _SubStr);
		return result;
	}

	internal unsafe static std._Container_base_aux* pki(std._Aux_cont* s)
	{
		std._Container_base_aux* result = *(std._Container_base_aux**)s;
		return result;
	}

	/// <summary>
	/// Destroying the wrapper is the same as Free, which lets go of its share of the data block.
	/// </summary>
	internal unsafe static void Destruct(_bstr_t* s)
	{
		Free(s);
	}

	/// <summary>
	/// An empty wrapper gives null. Otherwise the wide-character pointer is read from the first
	/// field of the data block, which is the slot that pkt exposes.
	/// </summary>
	internal unsafe static char* pko(_bstr_t* s)
	{
		char* result = ((*(long*)s != 0L) ? (*(char**)pkt(*(_bstr_t.Data_t**)s)) : null);
		return result;
	}

	/// <summary>
	/// The slot is zeroed after Release, so a later Free or Destruct on the same wrapper does
	/// nothing.
	/// </summary>
	internal unsafe static void Free(_bstr_t* s)
	{
		if (*(long*)s != 0L)
		{
			Release(*(_bstr_t.Data_t**)s);
			*(long*)s = 0L;
		}
	}

	/// <summary>
	/// The data block's address is reinterpreted as the address of its first field, a char pointer.
	/// </summary>
	internal unsafe static char** pkt(_bstr_t.Data_t* s)
	{
		char** result = (char**)s;
		return result;
	}

	internal unsafe static void* pkv(ulong sz)
	{
		void* result = @new(sz);
		return result;
	}

	internal unsafe static void Destruct(_bstr_t.Data_t* s)
	{
		pkx(s);
	}

	internal unsafe static void* DeletingDestruct(_bstr_t.Data_t* s, uint t)
	{
		Destruct(s);
		// Bit 0 frees the storage after destruction, the same convention as DeletingDestruct.
		if ((t & 1) != 0)
		{
			delete((void*)s);
		}
		void* result = s;
		return result;
	}

	internal unsafe static void Destruct(IndexItem* s)
	{
		rvi(s);
	}

	/// <summary>
	/// The list is viewed as std.ac, and pmq's result is narrowed to int.
	/// </summary>
	internal unsafe static int pln(IndexItemList* s)
	{
		int result = (int)pmq((std.ac*)s);
		return result;
	}

	internal unsafe static void Destruct(std.fq* s)
	{
		Destruct((std.ev*)s);
	}

	/// <summary>
	/// Ignores the command pack and always reports 1.
	/// </summary>
	internal unsafe static int IMAP_Table_UpdateRow(MESSAGECOMMANDPACK* MessageCommand)
	{
		return 1;
	}

	/// <summary>
	/// Starts the smart pointer as null. Any nonzero argument raises an error through
	/// _com_issue_error with a fixed negative code, so only 0 is accepted.
	/// </summary>
	internal unsafe static IXMLDOMNodePtr* plw(IXMLDOMNodePtr* s, int @null)
	{
		*(long*)s = 0L;
		if (@null != 0)
		{
			_com_issue_error(-2147467261);
		}
		IXMLDOMNodePtr* result = s;
		return result;
	}

	/// <summary>
	/// Shares the interface pointer with cp, then calls pod on the copy. pod is the same step the
	/// fAddRef overload takes when fAddRef is true.
	/// </summary>
	[SpecialName]
	internal unsafe static IXMLDOMNodePtr* plw(IXMLDOMNodePtr* s, IXMLDOMNodePtr* cp)
	{
		*(long*)s = *(long*)cp;
		pod(s);
		return s;
	}

	/// <summary>
	/// With fAddRef false, the wrapper takes over the caller's existing reference instead of adding
	/// one.
	/// </summary>
	internal unsafe static IXMLDOMNodePtr* plw(IXMLDOMNodePtr* s, MSXML2.IXMLDOMNode* pInterface, [MarshalAs(UnmanagedType.U1)] bool fAddRef)
	{
		*(long*)s = (long)pInterface;
		if (fAddRef)
		{
			pod(s);
		}
		return s;
	}

	/// <summary>
	/// Assignment goes through pob with the raw interface held by cp.
	/// </summary>
	internal unsafe static IXMLDOMNodePtr* plx(IXMLDOMNodePtr* s, IXMLDOMNodePtr* cp)
	{
		IXMLDOMNodePtr* result = pob(s, *(MSXML2.IXMLDOMNode**)cp);
		return result;
	}

	internal unsafe static void Destruct(IXMLDOMNodePtr* s)
	{
		poc(s);
	}

	/// <summary>
	/// A null interface raises an error instead of being returned, so callers never receive null
	/// from this method.
	/// </summary>
	internal unsafe static MSXML2.IXMLDOMNode* Dereference(IXMLDOMNodePtr* s)
	{
		if (*(long*)s == 0L)
		{
			_com_issue_error(-2147467261);
		}
		MSXML2.IXMLDOMNode* result = *(MSXML2.IXMLDOMNode**)s;
		return result;
	}

	/// <summary>
	/// True when the wrapper holds a non-null interface.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pma(IXMLDOMNodePtr* s)
	{
		int num;
		if (*(long*)s != 0L)
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		bool result = (byte)num != 0;
		return result;
	}

	/// <summary>
	/// Copies share the list interface and call pof, the same step the fAddRef overload uses.
	/// </summary>
	[SpecialName]
	internal unsafe static IXMLDOMNodeListPtr* pmb(IXMLDOMNodeListPtr* s, IXMLDOMNodeListPtr* cp)
	{
		*(long*)s = *(long*)cp;
		pof(s);
		return s;
	}

	/// <summary>
	/// With fAddRef false, the existing reference is adopted as-is.
	/// </summary>
	internal unsafe static IXMLDOMNodeListPtr* pmb(IXMLDOMNodeListPtr* s, MSXML2.IXMLDOMNodeList* pInterface, [MarshalAs(UnmanagedType.U1)] bool fAddRef)
	{
		*(long*)s = (long)pInterface;
		if (fAddRef)
		{
			pof(s);
		}
		return s;
	}

	internal unsafe static void Destruct(IXMLDOMNodeListPtr* s)
	{
		poe(s);
	}

	/// <summary>
	/// Raises the same error as the node version when the wrapper is empty.
	/// </summary>
	internal unsafe static MSXML2.IXMLDOMNodeList* Dereference(IXMLDOMNodeListPtr* s)
	{
		if (*(long*)s == 0L)
		{
			_com_issue_error(-2147467261);
		}
		MSXML2.IXMLDOMNodeList* result = *(MSXML2.IXMLDOMNodeList**)s;
		return result;
	}

	/// <summary>
	/// True when the wrapper holds a non-null list interface.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pme(IXMLDOMNodeListPtr* s)
	{
		int num;
		if (*(long*)s != 0L)
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		bool result = (byte)num != 0;
		return result;
	}

	/// <summary>
	/// Stores the map interface and calls poh only when fAddRef is true.
	/// </summary>
	internal unsafe static IXMLDOMNamedNodeMapPtr* pmf(IXMLDOMNamedNodeMapPtr* s, MSXML2.IXMLDOMNamedNodeMap* pInterface, [MarshalAs(UnmanagedType.U1)] bool fAddRef)
	{
		*(long*)s = (long)pInterface;
		if (fAddRef)
		{
			poh(s);
		}
		return s;
	}

	internal unsafe static void Destruct(IXMLDOMNamedNodeMapPtr* s)
	{
		pog(s);
	}

	/// <summary>
	/// A null map pointer raises an error instead of being handed back.
	/// </summary>
	internal unsafe static MSXML2.IXMLDOMNamedNodeMap* Dereference(IXMLDOMNamedNodeMapPtr* s)
	{
		if (*(long*)s == 0L)
		{
			_com_issue_error(-2147467261);
		}
		MSXML2.IXMLDOMNamedNodeMap* result = *(MSXML2.IXMLDOMNamedNodeMap**)s;
		return result;
	}

	/// <summary>
	/// Same null-only rule as plw: any nonzero argument raises an error.
	/// </summary>
	internal unsafe static IXMLDOMDocumentPtr* pmi(IXMLDOMDocumentPtr* s, int @null)
	{
		*(long*)s = 0L;
		if (@null != 0)
		{
			_com_issue_error(-2147467261);
		}
		IXMLDOMDocumentPtr* result = s;
		return result;
	}

	[SpecialName]
	internal unsafe static IXMLDOMDocumentPtr* pmi(IXMLDOMDocumentPtr* s, IXMLDOMDocumentPtr* cp)
	{
		*(long*)s = *(long*)cp;
		// The document copy shares cp's interface and then calls pok on it.
		pok(s);
		return s;
	}

	/// <summary>
	/// Assignment passes cp's raw document interface to poi.
	/// </summary>
	internal unsafe static IXMLDOMDocumentPtr* pmj(IXMLDOMDocumentPtr* s, IXMLDOMDocumentPtr* cp)
	{
		IXMLDOMDocumentPtr* result = poi(s, *(MSXML2.IXMLDOMDocument**)cp);
		return result;
	}

	internal unsafe static void Destruct(IXMLDOMDocumentPtr* s)
	{
		poj(s);
	}

	/// <summary>
	/// An empty document wrapper raises an error instead of returning null.
	/// </summary>
	internal unsafe static MSXML2.IXMLDOMDocument* Dereference(IXMLDOMDocumentPtr* s)
	{
		if (*(long*)s == 0L)
		{
			_com_issue_error(-2147467261);
		}
		MSXML2.IXMLDOMDocument* result = *(MSXML2.IXMLDOMDocument**)s;
		return result;
	}

	/// <summary>
	/// The mutable iterator is set up through its const view at the same address.
	/// </summary>
	internal unsafe static std.ac.ae* DefaultConstruct(std.ac.ae* s)
	{
		DefaultConstruct((std.ac.ad*)s);
		return s;
	}

	/// <summary>
	/// pmw yields the address of the stored element, so callers can read or change it in place.
	/// </summary>
	internal unsafe static IndexItemPropertyContainer** Dereference(std.ac.ae* s)
	{
		IndexItemPropertyContainer** result = pmw((std.ac.ad*)s);
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool NotEqual(std.ac.ad* s, std.ac.ad* _Right)
	{
		int num;
		if (!Equal(s, _Right))
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		bool result = (byte)num != 0;
		return result;
	}

	/// <summary>
	/// The first node is read from the slot at pox(s). The iterator is built in t and returned.
	/// </summary>
	internal unsafe static std.ba.iterator* Begin(std.ba* s, std.ba.iterator* t)
	{
		Construct(t, *(std.bm._Node**)pox(s), s);
		std.ba.iterator* result = t;
		return result;
	}

	/// <summary>
	/// Element access for this iterator goes through ppb and then prc on the const view.
	/// </summary>
	internal unsafe static std.bc* pnd(std.ba.iterator* s)
	{
		std.bc* result = ppb(s);
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool NotEqual(std.ba.const_iterator* s, std.ba.const_iterator* _Right)
	{
		int num;
		if (!Equal(s, _Right))
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		bool result = (byte)num != 0;
		return result;
	}

	/// <summary>
	/// Element access for this iterator goes through ppe and then prf on the const view.
	/// </summary>
	internal unsafe static std.bd* png(std.bb.iterator* s)
	{
		std.bd* result = ppe(s);
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool NotEqual(std.bb.const_iterator* s, std.bb.const_iterator* _Right)
	{
		int num;
		if (!Equal(s, _Right))
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		bool result = (byte)num != 0;
		return result;
	}

	/// <summary>
	/// The starting node is read from the slot at ppr(s) and wrapped with the owning list.
	/// </summary>
	internal unsafe static std.ev.iterator* Begin(std.ev* s, std.ev.iterator* t)
	{
		Construct(t, *(std.fy._Node**)ppr(s), s);
		std.ev.iterator* result = t;
		return result;
	}

	internal unsafe static std.ev.iterator* DefaultConstruct(std.ev.iterator* s)
	{
		DefaultConstruct((std.ev.const_iterator*)s);
		return s;
	}

	internal unsafe static std.fs* pnq(std.ev.iterator* s)
	{
		std.fs* result = pqe(s);
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool NotEqual(std.ev.const_iterator* s, std.ev.const_iterator* _Right)
	{
		int num;
		if (!Equal(s, _Right))
		{
			num = 1;
		}
		else
		{
			num = 0;
		}
		bool result = (byte)num != 0;
		return result;
	}

	/// <summary>
	/// Chain bg → bh → bi → bk, with each cast reusing the same address.
	/// </summary>
	internal unsafe static void Destruct(std.bg* s)
	{
		Destruct((std.bh*)s);
	}

	/// <summary>
	/// Chain fv → fw → fy → fz → gc, again over one address.
	/// </summary>
	internal unsafe static void Destruct(std.fv* s)
	{
		Destruct((std.fw*)s);
	}

	internal unsafe static void Destruct(std.bh* s)
	{
		Destruct((std.bi*)s);
	}

	internal unsafe static void Destruct(std.fw* s)
	{
		Destruct((std.fy*)s);
	}

	internal unsafe static void Destruct(std.bi* s)
	{
		Destruct((std.bk*)s);
	}

	internal unsafe static void Destruct(std.fy* s)
	{
		Destruct((std.fz*)s);
	}

	internal unsafe static void Destruct(std.fz* s)
	{
		Destruct((std.gc*)s);
	}

	/// <summary>
	/// The next link is the node's first field, at offset zero.
	/// </summary>
	internal unsafe static std.bi._Node** NextNodeRef(std.bi._Node* _Pnode)
	{
		std.bi._Node** result = (std.bi._Node**)_Pnode;
		return result;
	}

	internal unsafe static std.bf* DefaultConstruct(std.bf* s)
	{
		return s;
	}

	internal unsafe static void Deallocate(std.bl* s, std.bi._Node* _Ptr, ulong __unnamed001)
	{
		delete((void*)_Ptr);
	}

	internal unsafe static void DestroyNode(std.bl* s, std.bi._Node* _Ptr)
	{
		DestroyNode(_Ptr);
	}

	/// <summary>
	/// The node and list are passed to the three-argument DefaultConstruct on the const view.
	/// </summary>
	internal unsafe static std.ac.ae* Construct(std.ac.ae* s, std.bi._Node* _Pnode, std.ac* _Plist)
	{
		DefaultConstruct((std.ac.ad*)s, _Pnode, _Plist);
		return s;
	}

	/// <summary>
	/// Steps through pmx on the const view and returns the same iterator.
	/// </summary>
	internal unsafe static std.ac.ae* pmv(std.ac.ae* s)
	{
		pmx((std.ac.ad*)s);
		std.ac.ae* result = s;
		return result;
	}

	/// <summary>
	/// The key is taken by address from pqy's result.
	/// </summary>
	internal unsafe static std.aj* NodeKey(std.bo._Node* _Pnode)
	{
		std.aj* result = AddressOf(pqy(_Pnode));
		return result;
	}

	/// <summary>
	/// pqz finds the node for the key, and the result iterator is built in t.
	/// </summary>
	internal unsafe static std.bb.iterator* Find(std.bb* s, std.bb.iterator* t, std.aj* _Keyval)
	{
		Construct(t, pqz(s, _Keyval), s);
		std.bb.iterator* result = t;
		return result;
	}

	internal unsafe static std.ba.iterator* Construct(std.ba.iterator* s, std.bm._Node* _Pnode, std.ba* _Plist)
	{
		DefaultConstruct((std.ba.const_iterator*)s, _Pnode, _Plist);
		return s;
	}

	internal unsafe static std.bc* ppb(std.ba.iterator* s)
	{
		std.bc* result = prc((std.ba.const_iterator*)s);
		return result;
	}

	internal unsafe static std.ba.iterator* pne(std.ba.iterator* s)
	{
		prd((std.ba.const_iterator*)s);
		std.ba.iterator* result = s;
		return result;
	}

	internal unsafe static std.bb.iterator* Construct(std.bb.iterator* s, std.bo._Node* _Pnode, std.bb* _Plist)
	{
		pre((std.bb.const_iterator*)s, _Pnode, _Plist);
		return s;
	}

	internal unsafe static std.bd* ppe(std.bb.iterator* s)
	{
		std.bd* result = prf((std.bb.const_iterator*)s);
		return result;
	}

	/// <summary>
	/// The key is taken by address from prg's result.
	/// </summary>
	internal unsafe static std.aj* NodeKey(std.fy._Node* _Pnode)
	{
		std.aj* result = AddressOf(prg(_Pnode));
		return result;
	}

	internal unsafe static std.fy._Node** LeftNodeRef(std.fy._Node* _Pnode)
	{
		std.fy._Node** result = (std.fy._Node**)_Pnode;
		return result;
	}

	internal unsafe static std.ev.iterator* Find(std.ev* s, std.ev.iterator* t, std.aj* _Keyval)
	{
		// prj looks up the node for the key, and the iterator is wrapped around it and the list.
		Construct(t, prj(s, _Keyval), s);
		std.ev.iterator* result = t;
		return result;
	}

	internal unsafe static std.fy._Node* TreeMax(std.fy._Node* _Pnode)
	{
		// Same boundary walk as TreeMax, applied to this list's nodes.
		while (*NilFlag(*(std.fy._Node**)RightNodeRef(_Pnode)) == 0L)
		{
			_Pnode = *(std.fy._Node**)RightNodeRef(_Pnode);
		}
		// Returns the start node when its first outgoing link already leads to a flagged node.
		std.fy._Node* result = _Pnode;
		return result;
	}

	internal unsafe static std.fy._Node* TreeMin(std.fy._Node* _Pnode)
	{
		while (*NilFlag(*(std.fy._Node**)LeftNodeRef(_Pnode)) == 0L)
		{
			_Pnode = *(std.fy._Node**)LeftNodeRef(_Pnode);
		}
		// Returns the start node unchanged when its first link already ends the walk.
		std.fy._Node* result = _Pnode;
		return result;
	}

	/// <summary>
	/// The value's address is reused as the key's address, so the key must begin at offset zero of
	/// the value.
	/// </summary>
	internal unsafe static std.aj* AddressOf(std.fs* _Val)
	{
		std.aj* result = (std.aj*)_Val;
		return result;
	}

	internal unsafe static std.gb* DefaultConstruct(std.gb* s)
	{
		return s;
	}

	/// <summary>
	/// The count is ignored and the node block is freed with a single delete.
	/// </summary>
	internal unsafe static void Deallocate(std.gd* s, std.fy._Node* _Ptr, ulong __unnamed001)
	{
		delete((void*)_Ptr);
	}

	internal unsafe static void DestroyNode(std.gd* s, std.fy._Node* _Ptr)
	{
		DestroyNode(_Ptr);
	}

	internal unsafe static std.ev.iterator* Construct(std.ev.iterator* s, std.fy._Node* _Pnode, std.ev* _Plist)
	{
		DefaultConstruct((std.ev.const_iterator*)s, _Pnode, _Plist);
		return s;
	}

	internal unsafe static std.fs* pqe(std.ev.iterator* s)
	{
		std.fs* result = prn((std.ev.const_iterator*)s);
		return result;
	}

	/// <summary>
	/// pnr and pqf differ only in the helper they call, pqh versus pro. Both return the same
	/// iterator.
	/// </summary>
	internal unsafe static std.ev.iterator* pnr(std.ev.iterator* s)
	{
		pqh((std.ev.const_iterator*)s);
		std.ev.iterator* result = s;
		return result;
	}

	internal unsafe static std.ev.iterator* pqf(std.ev.iterator* s)
	{
		pro((std.ev.const_iterator*)s);
		std.ev.iterator* result = s;
		return result;
	}

	internal unsafe static std.ev.const_iterator* pqh(std.ev.const_iterator* s)
	{
		prp(s);
		std.ev.const_iterator* result = s;
		return result;
	}

	/// <summary>
	/// Default construction descends to _Iterator_base_aux, which zeroes the first word so the
	/// iterator starts unattached.
	/// </summary>
	internal unsafe static std.bq* DefaultConstruct(std.bq* s)
	{
		DefaultConstruct((std.br*)s);
		return s;
	}

	internal unsafe static std.ge* DefaultConstruct(std.ge* s)
	{
		DefaultConstruct((std.gf*)s);
		return s;
	}

	internal unsafe static std.br* DefaultConstruct(std.br* s)
	{
		DefaultConstruct((std._Iterator_base_aux*)s);
		return s;
	}

	internal unsafe static std.gf* DefaultConstruct(std.gf* s)
	{
		DefaultConstruct((std._Iterator_base_aux*)s);
		return s;
	}

	/// <summary>
	/// The count goes to ptc with no placement hint.
	/// </summary>
	internal unsafe static std.bi._Node* Allocate(std.bl* s, ulong _Count)
	{
		std.bi._Node* result = ptc(_Count, null);
		return result;
	}

	internal unsafe static void ConstructNodePointer(std.bt* s, std.bi._Node** _Ptr, std.bi._Node** _Val)
	{
		ConstructNodePointer(_Ptr, _Val);
	}

	internal unsafe static void DestroyNodePointer(std.bt* s, std.bi._Node** _Ptr)
	{
		DestroyNodePointer(_Ptr);
	}

	internal unsafe static std.bm._Node** LeftNodeRef(std.bm._Node* _Pnode)
	{
		std.bm._Node** result = (std.bm._Node**)_Pnode;
		return result;
	}

	internal unsafe static std.bo._Node** LeftNodeRef(std.bo._Node* _Pnode)
	{
		std.bo._Node** result = (std.bo._Node**)_Pnode;
		return result;
	}

	/// <summary>
	/// Like the other AddressOf overloads, the key is assumed to start at offset zero of the value.
	/// </summary>
	internal unsafe static std.aj* AddressOf(std.bd* _Val)
	{
		std.aj* result = (std.aj*)_Val;
		return result;
	}

	internal unsafe static std.ba.const_iterator* prd(std.ba.const_iterator* s)
	{
		psc(s);
		std.ba.const_iterator* result = s;
		return result;
	}

	[SpecialName]
	internal unsafe static std.gb* CopyConstruct(std.gb* s, std.gb* t)
	{
		return s;
	}

	internal unsafe static void DestroyNodePointer(std.gh* s, std.fy._Node** _Ptr)
	{
		DestroyNodePointer(_Ptr);
	}

	internal unsafe static std.ev.const_iterator* pro(std.ev.const_iterator* s)
	{
		psh(s);
		std.ev.const_iterator* result = s;
		return result;
	}

	internal unsafe static std.bu* DefaultConstruct(std.bu* s)
	{
		DefaultConstruct((std.bw*)s);
		return s;
	}

	internal unsafe static std.bv* DefaultConstruct(std.bv* s)
	{
		DefaultConstruct((std.bx*)s);
		return s;
	}

	internal unsafe static std.bw* DefaultConstruct(std.bw* s)
	{
		DefaultConstruct((std._Iterator_base_aux*)s);
		return s;
	}

	internal unsafe static std.bx* DefaultConstruct(std.bx* s)
	{
		DefaultConstruct((std._Iterator_base_aux*)s);
		return s;
	}

	internal unsafe static void Construct(std.bf* s, IndexItemPropertyContainer** _Ptr, IndexItemPropertyContainer** _Val)
	{
		Construct(_Ptr, _Val);
	}

	/// <summary>
	/// The constant is nonzero, so the constant is always the result.
	/// </summary>
	internal unsafe static ulong MaxSize(std.gb* s)
	{
		ulong num = 230584300921369395uL;
		ulong result = ((0uL < num) ? num : 1uL);
		return result;
	}

	internal unsafe static std.fy._Node* Allocate(std.gd* s, ulong _Count)
	{
		std.fy._Node* result = ptj(_Count, null);
		return result;
	}

	/// <summary>
	/// The same pattern again: a nonzero constant means the constant itself is always returned.
	/// </summary>
	internal unsafe static ulong MaxSize(std.bf* s)
	{
		ulong num = 2305843009213693951uL;
		ulong result = ((0uL < num) ? num : 1uL);
		return result;
	}

	internal unsafe static std.bm._Node* TreeMin(std.bm._Node* _Pnode)
	{
		// Walks the first-field links until NilFlag flags the next node. It relies on a flagged
		// sentinel to end the loop.
		while (*NilFlag(*(std.bm._Node**)LeftNodeRef(_Pnode)) == 0L)
		{
			_Pnode = *(std.bm._Node**)LeftNodeRef(_Pnode);
		}
		// If the first link of the starting node already leads to a flagged node, that node is the
		// result.
		std.bm._Node* result = _Pnode;
		return result;
	}

	internal unsafe static void ConstructNodePointer(std.gh* s, std.fy._Node** _Ptr, std.fy._Node** _Val)
	{
		ConstructNodePointer(_Ptr, _Val);
	}

	/// <summary>
	/// Unlike the du and fy versions, this one runs no destructor, so destroying a bi node leaves
	/// its contents untouched.
	/// </summary>
	internal unsafe static void DestroyNode(std.bi._Node* _Ptr)
	{
	}

	internal unsafe static void DestroyNode(std.fy._Node* _Ptr)
	{
		DeletingDestruct(_Ptr, 0u);
	}

	internal unsafe static std.bt* CopyConstruct(std.bt* s, std.bf* t)
	{
		return s;
	}

	internal unsafe static void ConstructNodePointer(std.bi._Node** _Ptr, std.bi._Node** _Val)
	{
		void* @as = _Ptr;
		std.bi._Node** ptr = (std.bi._Node**)@new(8uL, @as);
		std.bi._Node** result;
		if (ptr != null)
		{
			*(long*)ptr = *(long*)_Val;
			result = ptr;
		}
		else
		{
			result = null;
		}
	}

	/// <summary>
	/// A slot holding a raw node pointer has nothing to release, so destroying it is a no-op.
	/// </summary>
	internal unsafe static void DestroyNodePointer(std.bi._Node** _Ptr)
	{
	}

	internal unsafe static void DestroyNodePointer(std.fy._Node** _Ptr)
	{
	}

	internal unsafe static std.bl* CopyConstruct(std.bl* s, std.bf* t)
	{
		return s;
	}

	/// <summary>
	/// Places the container pointer from _Val into the slot at _Ptr. As with the node pointer
	/// version, the slot's memory belongs to the caller.
	/// </summary>
	internal unsafe static void Construct(IndexItemPropertyContainer** _Ptr, IndexItemPropertyContainer** _Val)
	{
		void* @as = _Ptr;
		IndexItemPropertyContainer** ptr = (IndexItemPropertyContainer**)@new(8uL, @as);
		IndexItemPropertyContainer** result;
		if (ptr != null)
		{
			*(long*)ptr = *(long*)_Val;
			result = ptr;
		}
		else
		{
			result = null;
		}
	}

	/// <summary>
	/// Converting one of these stateless allocator-like types from another only returns the target
	/// address.
	/// </summary>
	internal unsafe static std.gh* CopyConstruct(std.gh* s, std.gb* t)
	{
		return s;
	}

	internal unsafe static std.bs* CopyConstruct(std.bs* s, std.bf* t)
	{
		return s;
	}
}

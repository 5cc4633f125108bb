using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

internal partial class Module1
{
	/// <summary>
	/// Converts a failing HRESULT into a thrown COM error. Any negative value counts as failure,
	/// while zero and positive success codes such as S_FALSE return quietly.
	/// </summary>
	internal unsafe static void pfi(int hr)
	{
		if (hr < 0)
		{
			_com_issue_error(hr);
		}
	}

	/// <summary>
	/// Copy construction of a _bstr_t shares the source's reference-counted data block instead of
	/// duplicating the string. The count is raised once through pfk so both wrappers own a
	/// reference.
	/// </summary>
	[SpecialName]
	internal unsafe static _bstr_t* pfj(_bstr_t* t, _bstr_t* s)
	{
		*(long*)t = *(long*)s;
		pfk(t);
		return t;
	}

	internal unsafe static void pfk(_bstr_t* s)
	{
		// A null data pointer stands for an empty _bstr_t, so there is nothing to add a reference
		// to.
		if (*(long*)s != 0L)
		{
			pfl(*(_bstr_t.Data_t**)s);
		}
	}

	/// <summary>
	/// Tears down the underlying Win32 critical section and always reports success. The section
	/// must not be entered or used after this returns.
	/// </summary>
	internal unsafe static int pfo(ATL.CComCriticalSection* s)
	{
		DeleteCriticalSection((_RTL_CRITICAL_SECTION*)s);
		return 0;
	}

	internal unsafe static ATL.CAtlReleaseManagedClassFactories* pfq(ATL.CAtlReleaseManagedClassFactories* s)
	{
		return s;
	}

	[SpecialName]
	internal unsafe static std.bf* pfy(std.bf* s, std.bf* t)
	{
		return s;
	}

	/// <summary>
	/// Placement form of new. It allocates nothing and hands back the caller's storage, so the
	/// matching delete below must also do nothing.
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
	/// Stores the owning container pointer in the first slot of the auxiliary object. pki reads it
	/// back from the same slot.
	/// </summary>
	internal unsafe static std._Aux_cont* pga(std._Aux_cont* s, std._Container_base_aux* _Pcont)
	{
		*(long*)s = (long)_Pcont;
		std._Aux_cont* result = s;
		return result;
	}

	internal unsafe static std._Container_base_aux* pgb(std._Container_base_aux* s)
	{
		return s;
	}

	internal unsafe static void pgc(std._Container_base_aux* s)
	{
	}

	/// <summary>
	/// Starts an iterator out unbound by clearing its first slot. pgg treats that zero as "no
	/// container".
	/// </summary>
	internal unsafe static std._Iterator_base_aux* pgd(std._Iterator_base_aux* s)
	{
		*(long*)s = 0L;
		std._Iterator_base_aux* result = s;
		return result;
	}

	/// <summary>
	/// Binds the iterator by copying the container's first slot, not the container's own address.
	/// </summary>
	internal unsafe static void pge(std._Iterator_base_aux* s, std._Container_base_aux* _Pcont)
	{
		*(long*)s = *(long*)_Pcont;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pgf(std._Iterator_base_aux* s, std._Iterator_base_aux* _Other)
	{
		int num;
		// Two iterators compare equal only when they hold the same container pointer. Their
		// positions are not compared.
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

	internal unsafe static void pgq(std.dq* s)
	{
		pgw((std.dp*)s);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pgy(std.dp* s)
	{
		int num;
		// The container is empty exactly when the size reported by php is zero.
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
	internal unsafe static bool phb(std.dp.const_iterator* s, std.dp.const_iterator* _Right)
	{
		int num;
		// Inequality is defined as the negation of phz, so the two can never disagree.
		if (!phz(s, _Right))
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

	internal unsafe static void phc(std.ds* s)
	{
		phd((std.dt*)s);
	}

	internal unsafe static void phd(std.dt* s)
	{
		phf((std.du*)s);
	}

	internal unsafe static void phf(std.du* s)
	{
		phg((std.dv*)s);
	}

	internal unsafe static void phg(std.dv* s)
	{
		phv((std.dx*)s);
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool phh(std.bj* s, std.aj* _Left, std.aj* _Right)
	{
		// Ordering is delegated entirely to rud. The comparator object s is not used.
		bool result = rud(_Left, _Right);
		return result;
	}

	internal unsafe static std.dw* phi(std.dw* s)
	{
		return s;
	}

	internal unsafe static std.aj* phk(std.du._Node* _Pnode)
	{
		std.aj* result = phu(pih(_Pnode));
		return result;
	}

	internal unsafe static std.du._Node** phl(std.du._Node* _Pnode)
	{
		std.du._Node** result = (std.du._Node**)_Pnode;
		return result;
	}

	internal unsafe static std.dp.iterator* pho(std.dp* s, std.dp.iterator* t)
	{
		// Wraps the node stored in the container's head slot as an iterator bound to this
		// container.
		phx(t, *(std.du._Node**)pim(s), s);
		std.dp.iterator* result = t;
		return result;
	}

	internal unsafe static std.dp.iterator* phq(std.dp* s, std.dp.iterator* t, std.aj* _Keyval)
	{
		// Iterator to the node that pil chooses for the key. Whether that is a match or an
		// insertion point depends on pil.
		phx(t, pil(s, _Keyval), s);
		std.dp.iterator* result = t;
		return result;
	}

	internal unsafe static std.aj* phu(std.aj* _Val)
	{
		std.aj* result = _Val;
		return result;
	}

	internal unsafe static std.dp.iterator* phx(std.dp.iterator* s, std.du._Node* _Pnode, std.dp* _Plist)
	{
		piu((std.dp.const_iterator*)s, _Pnode, _Plist);
		return s;
	}

	internal unsafe static std.dp.iterator* phy(std.dp.iterator* s)
	{
		piv((std.dp.const_iterator*)s);
		std.dp.iterator* result = s;
		return result;
	}

	internal unsafe static void pie(std.bs* s, std._Aux_cont* _Ptr, ulong __unnamed001)
	{
		delete((void*)_Ptr);
	}

	[SpecialName]
	internal unsafe static std.dw* phi(std.dw* s, std.dw* t)
	{
		return s;
	}

	internal unsafe static void pis(std.dy* s, std.du._Node* _Ptr, ulong __unnamed001)
	{
		delete((void*)_Ptr);
	}

	internal unsafe static void pit(std.dz* s, std.du._Node** _Ptr)
	{
		pjt(_Ptr);
	}

	internal unsafe static std.dp.const_iterator* piv(std.dp.const_iterator* s)
	{
		pjg(s);
		std.dp.const_iterator* result = s;
		return result;
	}

	internal unsafe static std.ea* piy(std.ea* s)
	{
		piz((std.eb*)s);
		return s;
	}

	internal unsafe static std.eb* piz(std.eb* s)
	{
		pgd((std._Iterator_base_aux*)s);
		return s;
	}

	internal unsafe static ulong pja(std.dw* s)
	{
		// Largest element count the allocator will accept, kept in 64-bit arithmetic. The guard
		// turns a zero limit into 1, so callers can always divide by the result.
		ulong num = 461168601842738790uL;
		ulong result = ((0uL < num) ? num : 1uL);
		return result;
	}

	internal unsafe static std.du._Node* pje(std.dy* s, ulong _Count)
	{
		std.du._Node* result = pjw(_Count, null);
		return result;
	}

	internal unsafe static std.du._Node* pjj(std.du._Node* _Pnode)
	{
		// Follows the link returned by phm until the next node carries a nonzero flag from phj.
		// The walk stops on the last node before that flag. It assumes the chain ends at such a
		// flagged node, or the loop would not end.
		while (*phj(*(std.du._Node**)phm(_Pnode)) == 0L)
		{
			_Pnode = *(std.du._Node**)phm(_Pnode);
		}
		std.du._Node* result = _Pnode;
		return result;
	}

	internal unsafe static std.du._Node* pjk(std.du._Node* _Pnode)
	{
		// Same walk as pjj but along the link from phl, the node's first field.
		while (*phj(*(std.du._Node**)phl(_Pnode)) == 0L)
		{
			_Pnode = *(std.du._Node**)phl(_Pnode);
		}
		std.du._Node* result = _Pnode;
		return result;
	}

	internal unsafe static void pjm(std.dy* s, std.du._Node* _Ptr)
	{
		pjy(_Ptr);
	}

	internal unsafe static void pjn(std.dz* s, std.du._Node** _Ptr, std.du._Node** _Val)
	{
		pjz(_Ptr, _Val);
	}

	internal unsafe static std.dp.const_iterator* pjf(std.dp.const_iterator* s)
	{
		pjq(s);
		std.dp.const_iterator* result = s;
		return result;
	}

	internal unsafe static std._Aux_cont* pjo(std.bs* s, ulong _Count)
	{
		std._Aux_cont* result = pka(_Count, null);
		return result;
	}

	internal unsafe static void pjt(std.du._Node** _Ptr)
	{
	}

	/// <summary>
	/// Swaps two bytes in place. Equal addresses are skipped, which also makes swapping a byte with
	/// itself a no-op.
	/// </summary>
	internal unsafe static void pju(sbyte* _Left, sbyte* _Right)
	{
		if (_Left != _Right)
		{
			sbyte b = *_Left;
			*_Left = *_Right;
			*_Right = b;
		}
	}

	internal unsafe static std.dz* pjv(std.dz* s, std.dw* t)
	{
		return s;
	}

	internal unsafe static std.dy* pjx(std.dy* s, std.dw* t)
	{
		return s;
	}

	internal unsafe static void pjy(std.du._Node* _Ptr)
	{
		// Flag 0 runs the node's destructor without freeing its memory. The storage stays with the
		// allocator.
		pkc(_Ptr, 0u);
	}

	internal unsafe static void pjz(std.du._Node** _Ptr, std.du._Node** _Val)
	{
		// Constructs the pointer value in caller-owned storage through placement new. Only the
		// 8-byte pointer is copied, and the pointed-to node is not retained.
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

	internal unsafe static std.bs* pkb(std.bs* s, std.dw* t)
	{
		return s;
	}

	internal unsafe static void* pkc(std.du._Node* s, uint t)
	{
		pkd(s);
		// Bit 0 of the flag decides whether the storage is also freed. Without it only destruction
		// happens.
		if ((t & 1) != 0)
		{
			delete((void*)s);
		}
		void* result = s;
		return result;
	}

	/// <summary>
	/// Unloads each configuration library still loaded and clears its handle. The clear makes a
	/// second call harmless and lets a later load start fresh. The result is always 1, even when a
	/// FreeLibrary call fails.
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

	internal unsafe static int pke(a.di* _Dest, sbyte* _Source)
	{
		// The destination is treated as 2048 bytes. A longer source makes strcpy_s return an error
		// instead of overrunning.
		int result = strcpy_s((sbyte*)_Dest, 2048uL, _Source);
		return result;
	}

	internal unsafe static int pkf(a.cb* _Dest, sbyte* _Source)
	{
		// Same copy into a 1024-byte destination, with the same error when the source plus
		// terminator does not fit.
		int result = strcpy_s((sbyte*)_Dest, 1024uL, _Source);
		return result;
	}

	internal unsafe static int pkg(tm* _Tm, long* _Time)
	{
		// 64-bit time conversion. It returns an error code instead of a shared static buffer.
		int result = _localtime64_s(_Tm, _Time);
		return result;
	}

	internal unsafe static long pkh(long* _Time)
	{
		long result = _time64(_Time);
		return result;
	}

	internal unsafe static int CreateDirectory(sbyte* lpPathName, _SECURITY_ATTRIBUTES* lpSecurityAttributes)
	{
		int result = CreateDirectoryA(lpPathName, lpSecurityAttributes);
		return result;
	}

	internal unsafe static int DebugLogFileIsOpen()
	{
		int num;
		// The log counts as open only while the file handle is non-null. The handle must be
		// cleared when the file is closed for this to hold.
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

	internal unsafe static int DebugIsInitalised()
	{
		int num;
		// Initialisation is judged by whether the log mutex exists, not by the log file.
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

	internal unsafe static void DebugMessage(sbyte* lpszDebugMessage)
	{
		// Unfiltered logging with no command context, so every message is written regardless of
		// level.
		DebugMessageCommand(lpszDebugMessage, null);
	}

	internal unsafe static int DebugMessageByLevel(int Level, sbyte* lpszDebugMessage)
	{
		int result = DebugMessageCommandByLevel(Level, lpszDebugMessage, null);
		return result;
	}

	internal unsafe static int DebugMessageCommandByLevel(int Level, sbyte* lpszDebugMessage, MESSAGECOMMANDPACK* lpMessageCommand)
	{
		// Only messages whose level is at most the configured threshold are written. For example,
		// with threshold 2, levels 0 to 2 are logged and 3 is dropped. The unsigned cast sends
		// negative levels above every threshold, so they are always dropped. The return is always
		// 1.
		if ((uint)Level <= dwDebugLogLevel)
		{
			DebugMessageCommand(lpszDebugMessage, lpMessageCommand);
		}
		return 1;
	}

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

	internal unsafe static void pkn(_bstr_t* s)
	{
		pkq(s);
	}

	internal unsafe static char* pko(_bstr_t* s)
	{
		// An empty _bstr_t yields null, not a pointer to an empty wide string.
		char* result = ((*(long*)s != 0L) ? (*(char**)pkt(*(_bstr_t.Data_t**)s)) : null);
		return result;
	}

	internal unsafe static void pkq(_bstr_t* s)
	{
		// Releases the shared data block and clears the slot, so a repeated call does nothing and
		// the wrapper reads as empty.
		if (*(long*)s != 0L)
		{
			pks(*(_bstr_t.Data_t**)s);
			*(long*)s = 0L;
		}
	}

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

	internal unsafe static void pkw(_bstr_t.Data_t* s)
	{
		pkx(s);
	}

	internal unsafe static void* pky(_bstr_t.Data_t* s, uint t)
	{
		pkw(s);
		// Bit 0 frees the storage after destruction, the same convention as pkc.
		if ((t & 1) != 0)
		{
			delete((void*)s);
		}
		void* result = s;
		return result;
	}

	internal unsafe static void plg(IndexItem* s)
	{
		rvi(s);
	}

	internal unsafe static int pln(IndexItemList* s)
	{
		// The item count is narrowed to int, so more than int.MaxValue items would not be reported
		// correctly.
		int result = (int)pmq((std.ac*)s);
		return result;
	}

	internal unsafe static void plt(std.fq* s)
	{
		pnj((std.ev*)s);
	}

	/// <summary>
	/// Reports success without changing anything.
	/// </summary>
	internal unsafe static int IMAP_Table_UpdateRow(MESSAGECOMMANDPACK* MessageCommand)
	{
		return 1;
	}

	/// <summary>
	/// Null-constructs a node smart pointer. The int argument is meant to be a literal zero, and
	/// any nonzero value raises E_POINTER after the slot is already cleared.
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
	/// Copying shares the interface, and pod adds the reference the new wrapper will later release.
	/// </summary>
	[SpecialName]
	internal unsafe static IXMLDOMNodePtr* plw(IXMLDOMNodePtr* s, IXMLDOMNodePtr* cp)
	{
		*(long*)s = *(long*)cp;
		pod(s);
		return s;
	}

	/// <summary>
	/// With fAddRef false the wrapper takes over a reference the caller already holds. With true it
	/// adds its own.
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

	internal unsafe static IXMLDOMNodePtr* plx(IXMLDOMNodePtr* s, IXMLDOMNodePtr* cp)
	{
		IXMLDOMNodePtr* result = pob(s, *(MSXML2.IXMLDOMNode**)cp);
		return result;
	}

	internal unsafe static void ply(IXMLDOMNodePtr* s)
	{
		poc(s);
	}

	internal unsafe static MSXML2.IXMLDOMNode* plz(IXMLDOMNodePtr* s)
	{
		// Dereferencing an empty smart pointer raises E_POINTER rather than returning null.
		if (*(long*)s == 0L)
		{
			_com_issue_error(-2147467261);
		}
		MSXML2.IXMLDOMNode* result = *(MSXML2.IXMLDOMNode**)s;
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pma(IXMLDOMNodePtr* s)
	{
		int num;
		// Truth test meaning "holds an interface", used like operator bool.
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

	[SpecialName]
	internal unsafe static IXMLDOMNodeListPtr* pmb(IXMLDOMNodeListPtr* s, IXMLDOMNodeListPtr* cp)
	{
		*(long*)s = *(long*)cp;
		pof(s);
		return s;
	}

	internal unsafe static IXMLDOMNodeListPtr* pmb(IXMLDOMNodeListPtr* s, MSXML2.IXMLDOMNodeList* pInterface, [MarshalAs(UnmanagedType.U1)] bool fAddRef)
	{
		*(long*)s = (long)pInterface;
		if (fAddRef)
		{
			pof(s);
		}
		return s;
	}

	internal unsafe static void pmc(IXMLDOMNodeListPtr* s)
	{
		poe(s);
	}

	internal unsafe static MSXML2.IXMLDOMNodeList* pmd(IXMLDOMNodeListPtr* s)
	{
		// Dereferencing an empty node list raises E_POINTER rather than returning null.
		if (*(long*)s == 0L)
		{
			_com_issue_error(-2147467261);
		}
		MSXML2.IXMLDOMNodeList* result = *(MSXML2.IXMLDOMNodeList**)s;
		return result;
	}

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

	internal unsafe static IXMLDOMNamedNodeMapPtr* pmf(IXMLDOMNamedNodeMapPtr* s, MSXML2.IXMLDOMNamedNodeMap* pInterface, [MarshalAs(UnmanagedType.U1)] bool fAddRef)
	{
		*(long*)s = (long)pInterface;
		if (fAddRef)
		{
			poh(s);
		}
		return s;
	}

	internal unsafe static void pmg(IXMLDOMNamedNodeMapPtr* s)
	{
		pog(s);
	}

	internal unsafe static MSXML2.IXMLDOMNamedNodeMap* pmh(IXMLDOMNamedNodeMapPtr* s)
	{
		// Dereferencing an empty named node map raises E_POINTER rather than returning null.
		if (*(long*)s == 0L)
		{
			_com_issue_error(-2147467261);
		}
		MSXML2.IXMLDOMNamedNodeMap* result = *(MSXML2.IXMLDOMNamedNodeMap**)s;
		return result;
	}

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

	/// <summary>
	/// Copying shares the document, and pok adds the reference the new wrapper owns.
	/// </summary>
	[SpecialName]
	internal unsafe static IXMLDOMDocumentPtr* pmi(IXMLDOMDocumentPtr* s, IXMLDOMDocumentPtr* cp)
	{
		*(long*)s = *(long*)cp;
		pok(s);
		return s;
	}

	internal unsafe static IXMLDOMDocumentPtr* pmj(IXMLDOMDocumentPtr* s, IXMLDOMDocumentPtr* cp)
	{
		// Assignment hands the raw interface to poi, which manages the reference swap.
		IXMLDOMDocumentPtr* result = poi(s, *(MSXML2.IXMLDOMDocument**)cp);
		return result;
	}

	internal unsafe static void pmk(IXMLDOMDocumentPtr* s)
	{
		poj(s);
	}

	internal unsafe static MSXML2.IXMLDOMDocument* pml(IXMLDOMDocumentPtr* s)
	{
		// Dereferencing an empty document raises E_POINTER rather than returning null.
		if (*(long*)s == 0L)
		{
			_com_issue_error(-2147467261);
		}
		MSXML2.IXMLDOMDocument* result = *(MSXML2.IXMLDOMDocument**)s;
		return result;
	}

	internal unsafe static std.ac.ae* pmt(std.ac.ae* s)
	{
		pov((std.ac.ad*)s);
		return s;
	}

	internal unsafe static IndexItemPropertyContainer** pmu(std.ac.ae* s)
	{
		IndexItemPropertyContainer** result = pmw((std.ac.ad*)s);
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pmy(std.ac.ad* s, std.ac.ad* _Right)
	{
		int num;
		if (!pow(s, _Right))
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

	internal unsafe static std.ba.iterator* pmz(std.ba* s, std.ba.iterator* t)
	{
		ppa(t, *(std.bm._Node**)pox(s), s);
		std.ba.iterator* result = t;
		return result;
	}

	internal unsafe static std.bc* pnd(std.ba.iterator* s)
	{
		std.bc* result = ppb(s);
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pnf(std.ba.const_iterator* s, std.ba.const_iterator* _Right)
	{
		int num;
		if (!ppc(s, _Right))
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

	internal unsafe static std.bd* png(std.bb.iterator* s)
	{
		std.bd* result = ppe(s);
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pnh(std.bb.const_iterator* s, std.bb.const_iterator* _Right)
	{
		int num;
		if (!ppf(s, _Right))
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

	internal unsafe static std.ev.iterator* pnk(std.ev* s, std.ev.iterator* t)
	{
		pnp(t, *(std.fy._Node**)ppr(s), s);
		std.ev.iterator* result = t;
		return result;
	}

	internal unsafe static std.ev.iterator* pnp(std.ev.iterator* s)
	{
		pqg((std.ev.const_iterator*)s);
		return s;
	}

	internal unsafe static std.fs* pnq(std.ev.iterator* s)
	{
		std.fs* result = pqe(s);
		return result;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool pns(std.ev.const_iterator* s, std.ev.const_iterator* _Right)
	{
		int num;
		if (!pqi(s, _Right))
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

	internal unsafe static void pnu(std.bg* s)
	{
		pnw((std.bh*)s);
	}

	internal unsafe static void pnv(std.fv* s)
	{
		pnx((std.fw*)s);
	}

	internal unsafe static void pnw(std.bh* s)
	{
		pny((std.bi*)s);
	}

	internal unsafe static void pnx(std.fw* s)
	{
		pnz((std.fy*)s);
	}

	internal unsafe static void pny(std.bi* s)
	{
		pos((std.bk*)s);
	}

	internal unsafe static void pnz(std.fy* s)
	{
		poa((std.fz*)s);
	}

	internal unsafe static void poa(std.fz* s)
	{
		pqa((std.gc*)s);
	}

	internal unsafe static std.bi._Node** pol(std.bi._Node* _Pnode)
	{
		std.bi._Node** result = (std.bi._Node**)_Pnode;
		return result;
	}

	internal unsafe static std.bf* pfy(std.bf* s)
	{
		return s;
	}

	internal unsafe static void pot(std.bl* s, std.bi._Node* _Ptr, ulong __unnamed001)
	{
		delete((void*)_Ptr);
	}

	internal unsafe static void pou(std.bl* s, std.bi._Node* _Ptr)
	{
		psz(_Ptr);
	}

	internal unsafe static std.ac.ae* pmt(std.ac.ae* s, std.bi._Node* _Pnode, std.ac* _Plist)
	{
		pov((std.ac.ad*)s, _Pnode, _Plist);
		return s;
	}

	internal unsafe static std.ac.ae* pmv(std.ac.ae* s)
	{
		pmx((std.ac.ad*)s);
		std.ac.ae* result = s;
		return result;
	}

	internal unsafe static std.aj* poy(std.bo._Node* _Pnode)
	{
		std.aj* result = pra(pqy(_Pnode));
		return result;
	}

	internal unsafe static std.bb.iterator* poz(std.bb* s, std.bb.iterator* t, std.aj* _Keyval)
	{
		ppd(t, pqz(s, _Keyval), s);
		std.bb.iterator* result = t;
		return result;
	}

	internal unsafe static std.ba.iterator* ppa(std.ba.iterator* s, std.bm._Node* _Pnode, std.ba* _Plist)
	{
		prb((std.ba.const_iterator*)s, _Pnode, _Plist);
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

	internal unsafe static std.bb.iterator* ppd(std.bb.iterator* s, std.bo._Node* _Pnode, std.bb* _Plist)
	{
		pre((std.bb.const_iterator*)s, _Pnode, _Plist);
		return s;
	}

	internal unsafe static std.bd* ppe(std.bb.iterator* s)
	{
		std.bd* result = prf((std.bb.const_iterator*)s);
		return result;
	}

	internal unsafe static std.aj* ppj(std.fy._Node* _Pnode)
	{
		std.aj* result = ppz(prg(_Pnode));
		return result;
	}

	internal unsafe static std.fy._Node** ppk(std.fy._Node* _Pnode)
	{
		std.fy._Node** result = (std.fy._Node**)_Pnode;
		return result;
	}

	internal unsafe static std.ev.iterator* ppp(std.ev* s, std.ev.iterator* t, std.aj* _Keyval)
	{
		pnp(t, prj(s, _Keyval), s);
		std.ev.iterator* result = t;
		return result;
	}

	internal unsafe static std.fy._Node* ppt(std.fy._Node* _Pnode)
	{
		// Same boundary walk as pjj, applied to this list's nodes.
		while (*ppi(*(std.fy._Node**)ppm(_Pnode)) == 0L)
		{
			_Pnode = *(std.fy._Node**)ppm(_Pnode);
		}
		std.fy._Node* result = _Pnode;
		return result;
	}

	internal unsafe static std.fy._Node* ppu(std.fy._Node* _Pnode)
	{
		while (*ppi(*(std.fy._Node**)ppk(_Pnode)) == 0L)
		{
			_Pnode = *(std.fy._Node**)ppk(_Pnode);
		}
		std.fy._Node* result = _Pnode;
		return result;
	}

	internal unsafe static std.aj* ppz(std.fs* _Val)
	{
		std.aj* result = (std.aj*)_Val;
		return result;
	}

	internal unsafe static std.gb* pqb(std.gb* s)
	{
		return s;
	}

	internal unsafe static void pqc(std.gd* s, std.fy._Node* _Ptr, ulong __unnamed001)
	{
		delete((void*)_Ptr);
	}

	internal unsafe static void pqd(std.gd* s, std.fy._Node* _Ptr)
	{
		pta(_Ptr);
	}

	internal unsafe static std.ev.iterator* pnp(std.ev.iterator* s, std.fy._Node* _Pnode, std.ev* _Plist)
	{
		pqg((std.ev.const_iterator*)s, _Pnode, _Plist);
		return s;
	}

	internal unsafe static std.fs* pqe(std.ev.iterator* s)
	{
		std.fs* result = prn((std.ev.const_iterator*)s);
		return result;
	}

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

	internal unsafe static std.bq* pql(std.bq* s)
	{
		pqn((std.br*)s);
		return s;
	}

	internal unsafe static std.ge* pqm(std.ge* s)
	{
		pqo((std.gf*)s);
		return s;
	}

	internal unsafe static std.br* pqn(std.br* s)
	{
		pgd((std._Iterator_base_aux*)s);
		return s;
	}

	internal unsafe static std.gf* pqo(std.gf* s)
	{
		pgd((std._Iterator_base_aux*)s);
		return s;
	}

	internal unsafe static std.bi._Node* pqr(std.bl* s, ulong _Count)
	{
		std.bi._Node* result = ptc(_Count, null);
		return result;
	}

	internal unsafe static void pqs(std.bt* s, std.bi._Node** _Ptr, std.bi._Node** _Val)
	{
		ptd(_Ptr, _Val);
	}

	internal unsafe static void pqt(std.bt* s, std.bi._Node** _Ptr)
	{
		pte(_Ptr);
	}

	internal unsafe static std.bm._Node** pqv(std.bm._Node* _Pnode)
	{
		std.bm._Node** result = (std.bm._Node**)_Pnode;
		return result;
	}

	internal unsafe static std.bo._Node** pqx(std.bo._Node* _Pnode)
	{
		std.bo._Node** result = (std.bo._Node**)_Pnode;
		return result;
	}

	internal unsafe static std.aj* pra(std.bd* _Val)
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
	internal unsafe static std.gb* pqb(std.gb* s, std.gb* t)
	{
		return s;
	}

	internal unsafe static void prm(std.gh* s, std.fy._Node** _Ptr)
	{
		ptf(_Ptr);
	}

	internal unsafe static std.ev.const_iterator* pro(std.ev.const_iterator* s)
	{
		psh(s);
		std.ev.const_iterator* result = s;
		return result;
	}

	internal unsafe static std.bu* prq(std.bu* s)
	{
		prs((std.bw*)s);
		return s;
	}

	internal unsafe static std.bv* prr(std.bv* s)
	{
		prt((std.bx*)s);
		return s;
	}

	internal unsafe static std.bw* prs(std.bw* s)
	{
		pgd((std._Iterator_base_aux*)s);
		return s;
	}

	internal unsafe static std.bx* prt(std.bx* s)
	{
		pgd((std._Iterator_base_aux*)s);
		return s;
	}

	internal unsafe static void prw(std.bf* s, IndexItemPropertyContainer** _Ptr, IndexItemPropertyContainer** _Val)
	{
		pth(_Ptr, _Val);
	}

	internal unsafe static ulong psf(std.gb* s)
	{
		// Allocator element limit for this node type. The zero guard ensures the limit is never
		// below 1.
		ulong num = 230584300921369395uL;
		ulong result = ((0uL < num) ? num : 1uL);
		return result;
	}

	internal unsafe static std.fy._Node* psg(std.gd* s, ulong _Count)
	{
		std.fy._Node* result = ptj(_Count, null);
		return result;
	}

	internal unsafe static ulong psl(std.bf* s)
	{
		// Limit for 8-byte pointer elements, so count × 8 stays within the 64-bit address range.
		ulong num = 2305843009213693951uL;
		ulong result = ((0uL < num) ? num : 1uL);
		return result;
	}

	internal unsafe static std.bm._Node* psn(std.bm._Node* _Pnode)
	{
		// Walks the first-field links until prx flags the next node. It relies on a flagged
		// sentinel to end the loop.
		while (*prx(*(std.bm._Node**)pqv(_Pnode)) == 0L)
		{
			_Pnode = *(std.bm._Node**)pqv(_Pnode);
		}
		std.bm._Node* result = _Pnode;
		return result;
	}

	internal unsafe static void psr(std.gh* s, std.fy._Node** _Ptr, std.fy._Node** _Val)
	{
		ptm(_Ptr, _Val);
	}

	internal unsafe static void psz(std.bi._Node* _Ptr)
	{
	}

	internal unsafe static void pta(std.fy._Node* _Ptr)
	{
		pto(_Ptr, 0u);
	}

	internal unsafe static std.bt* ptb(std.bt* s, std.bf* t)
	{
		return s;
	}

	internal unsafe static void ptd(std.bi._Node** _Ptr, std.bi._Node** _Val)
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

	internal unsafe static void pte(std.bi._Node** _Ptr)
	{
	}

	internal unsafe static void ptf(std.fy._Node** _Ptr)
	{
	}

	internal unsafe static std.bl* ptg(std.bl* s, std.bf* t)
	{
		return s;
	}

	internal unsafe static void pth(IndexItemPropertyContainer** _Ptr, IndexItemPropertyContainer** _Val)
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

	internal unsafe static std.gh* pti(std.gh* s, std.gb* t)
	{
		return s;
	}

	internal unsafe static std.bs* ptk(std.bs* s, std.bf* t)
	{
		return s;
	}
}

/*
 * Manipulates raw memory layouts directly through fixed byte offsets for the engine's strings,
 * errors, messages, timing, profiling, fog, frustum and frame code. CString-shaped records (a
 * length, a signed capacity and a heap buffer) are shared by CError, CMessage and CProfileInfo, so
 * their destructors and accessors all read the same offsets. Two pointer lists, one holding
 * messages and one holding profile records, are built from a sentinel head node. Their iterators
 * pair a list pointer with a node pointer and are checked for a matching non-null list before they
 * are compared. The remaining functions set timer and fog defaults, normalize vectors, test points
 * and boxes against six frustum planes, and clear and present OpenGL frames.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

internal partial class Module1
{
	/// <summary>
	/// Copies a NUL-terminated byte string into the CString. It first measures the source, then
	/// grows storage with CString_Reserve, then copies with strcpy_s.
	/// </summary>
	internal static unsafe void CString_Assign(Crafty.Types.CString* self, sbyte* lpString)
	{
		// Skips everything when the source is already this CString's own buffer at offset 8, so
		// the string is never copied onto itself.
		if (!(*(int*)((nint)self + 8) == (nint)lpString))
		{
			// Advances end to the terminating zero. An empty source leaves end equal to lpString,
			// so the measured length is 0.
			sbyte* end = lpString;
			if (*lpString != 0)
			{
				do
				{
					end = (sbyte*)((nint)end + 1);
				}
				while (*end != 0);
			}
			int length;
			// The length excludes the terminator. For "abc" end sits three bytes past the start,
			// so sourceLength is 3.
			uint sourceLength = (uint)(int)((nint)end - (nint)lpString);
			// Capacity is read back only after reserving, so the strcpy_s limit reflects the
			// buffer as CString_Reserve left it.
			CString_Reserve(self, (int)sourceLength);
			length = *(int*)((nint)self + 4);
			// A negative value at offset 4 means there is no usable buffer and no copy happens.
			// Otherwise the limit is capacity plus one byte for the terminator.
			if (length >= 0)
			{
				strcpy_s((sbyte*)*(int*)((nint)self + 8), (uint)(length + 1), lpString);
			}
		}
	}

	/// <summary>
	/// Treats the string as empty when the int at offset 0 is zero, and returns 1 for empty and 0
	/// otherwise.
	/// </summary>
	internal static unsafe byte CString_IsEmpty(Crafty.Types.CString* self)
	{
		byte isEmpty = (byte)(*(int*)self == 0 ? 1 : 0);
		return isEmpty;
	}

	/// <summary>
	/// Returns the CString that starts at offset 0 of the CError. The message uses offsets 0 to 11,
	/// the code offset 12 and the details string offset 16.
	/// </summary>
	internal static unsafe Crafty.Types.CString* CError_GetMessage(Crafty.Diagnostics.CError* self)
	{
		return (Crafty.Types.CString*)self;
	}

	internal static unsafe uint CError_GetCode(Crafty.Diagnostics.CError* self)
	{
		return (uint)(*(int*)((nint)self + 12));
	}

	internal static unsafe Crafty.Types.CString* CError_GetDetails(Crafty.Diagnostics.CError* self)
	{
		return (Crafty.Types.CString*)((nint)self + 16);
	}

	/// <summary>
	/// Stores the given message in the error's leading CString, then hands off to the
	/// single-argument CError_Raise.
	/// </summary>
	internal static unsafe void CError_Raise(Crafty.Diagnostics.CError* self, Crafty.Types.CString* ErrorMessage)
	{
		CString_Assign((Crafty.Types.CString*)self, ErrorMessage);
		CError_Raise(self);
	}

	/// <summary>
	/// Formats the message from cFormat and a raw argument list into the leading CString before
	/// raising, so the raise step sees the finished text.
	/// </summary>
	internal static unsafe void CError_Raise(Crafty.Diagnostics.CError* self, sbyte* cFormat, sbyte* ArgumentList)
	{
		CString_FormatV((Crafty.Types.CString*)self, cFormat, ArgumentList);
		CError_Raise(self);
	}

	/// <summary>
	/// Forwards unchanged to the Win32 ANSI FormatMessageA and returns its result.
	/// </summary>
	internal static unsafe uint FormatMessage(uint dwFlags, void* lpSource, uint dwMessageId, uint dwLanguageId, sbyte* lpBuffer, uint nSize, sbyte** Arguments)
	{
		return FormatMessageA(dwFlags, lpSource, dwMessageId, dwLanguageId, lpBuffer, nSize, Arguments);
	}

	/// <summary>
	/// Clears the first int of the iterator base, leaving it with no owner pointer.
	/// </summary>
	internal static unsafe std._Iterator_base* IteratorBase_Construct(std._Iterator_base* self)
	{
		*(int*)self = 0;
		return self;
	}

	/// <summary>
	/// Frees the leading CString's buffer at offset 8 only when the signed value at offset 4 is
	/// non-negative. The same check appears in the other destructors here.
	/// </summary>
	internal static unsafe void CMessage_Destruct(Crafty.Diagnostics.CMessage* self)
	{
		if (*(int*)((nint)self + 4) >= 0)
		{
			DeleteArray((void*)*(int*)((nint)self + 8));
		}
	}

	/// <summary>
	/// Runs the same buffer cleanup as CMessage_Destruct. When bit 0 of flags is set it also frees
	/// the object itself, and it returns self either way.
	/// </summary>
	internal static unsafe void* CMessage_ScalarDeletingDestructor(Crafty.Diagnostics.CMessage* self, uint flags)
	{
		if (*(int*)((nint)self + 4) >= 0)
		{
			DeleteArray((void*)*(int*)((nint)self + 8));
		}
		if ((flags & 1u) != 0u)
		{
			delete((void*)self);
		}
		return (void*)self;
	}

	/// <summary>
	/// Takes the mutex whose handle is at offset 0, waiting with no timeout because uint.MaxValue
	/// is INFINITE. It reads the count at offset 12 under the lock and releases the mutex before
	/// returning 1 for empty.
	/// </summary>
	internal static unsafe byte CLog_IsEmpty(Crafty.Diagnostics.CLog* self)
	{
		WaitForSingleObject((void*)*(int*)self, uint.MaxValue);
		bool isEmpty = *(int*)((nint)self + 12) == 0;
		ReleaseMutex((void*)*(int*)self);
		return (byte)(isEmpty ? 1 : 0);
	}

	/// <summary>
	/// Allocates the sentinel head node into offset 4 and zeroes the size at offset 8. An empty
	/// list is therefore a lone head node, not a null pointer.
	/// </summary>
	internal static unsafe std.MessageList* MessageList_Construct(std.MessageList* self)
	{
		*(int*)((nint)self + 4) = (int)MessageList_BuyHeadNode(self);
		*(int*)((nint)self + 8) = 0;
		return self;
	}

	/// <summary>
	/// All node release happens in MessageList_Tidy.
	/// </summary>
	internal static unsafe void MessageList_Destruct(std.MessageList* self)
	{
		MessageList_Tidy(self);
	}

	/// <summary>
	/// The end iterator points at the sentinel head node, not past it. Its first field records the
	/// owning list so later comparisons can check it.
	/// </summary>
	internal static unsafe std.MessageList.Iterator* MessageList_End(std.MessageList* self, std.MessageList.Iterator* iterator)
	{
		*(int*)((nint)iterator + 4) = *(int*)((nint)self + 4);
		*(int*)iterator = (int)self;
		return iterator;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool MessageList_IsEmpty(std.MessageList* self)
	{
		// Emptiness depends only on the size at offset 8, never on the head node's links.
		return (byte)(*(int*)((nint)self + 8) == 0 ? 1 : 0) != 0;
	}

	/// <summary>
	/// Raises the CRT invalid-parameter handler when self has no list or the two iterators belong
	/// to different lists. It then returns true when the node pointers at offset 4 differ.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool MessageListConstIterator_NotEquals(std.MessageList.ConstIterator* self, std.MessageList.ConstIterator* _Right)
	{
		uint list = (uint)(*(int*)self);
		if (list == 0u || (int)list != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return (byte)((byte)(*(int*)((nint)self + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) == 0 ? 1 : 0) != 0;
	}

	/// <summary>
	/// A node stores next at offset 0, prev at offset 4 and the CMessage pointer at offset 8. These
	/// three accessors return addresses of those slots, not their values.
	/// </summary>
	internal static unsafe std.MessageListNodes._Node** MessageListNode_NextRef(std.MessageListNodes._Node* _Pnode)
	{
		return (std.MessageListNodes._Node**)_Pnode;
	}

	internal static unsafe std.MessageListNodes._Node** MessageListNode_PrevRef(std.MessageListNodes._Node* _Pnode)
	{
		return (std.MessageListNodes._Node**)((nint)_Pnode + 4);
	}

	internal static unsafe Crafty.Diagnostics.CMessage** MessageListNode_ValueRef(std.MessageListNodes._Node* _Pnode)
	{
		return (Crafty.Diagnostics.CMessage**)((nint)_Pnode + 8);
	}

	/// <summary>
	/// Allocator and list-wrapper constructors like this one keep no state and just return self.
	/// </summary>
	internal static unsafe std.MessageListPtr* MessageListPtr_Construct(std.MessageListPtr* self, std.MessageAllocator* _Al)
	{
		return self;
	}

	internal static unsafe std.MessageAllocator* MessageAllocator_Construct(std.MessageAllocator* self)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.MessageAllocator* MessageAllocator_Construct(std.MessageAllocator* self, std.MessageAllocator* other)
	{
		return self;
	}

	/// <summary>
	/// Frees a single node. The count argument is ignored.
	/// </summary>
	internal static unsafe void MessageNodeAllocator_Deallocate(std.MessageNodeAllocator* self, std.MessageListNodes._Node* _Ptr, uint count)
	{
		delete((void*)_Ptr);
	}

	/// <summary>
	/// Node destruction has nothing to release because the node contents are plain pointers.
	/// </summary>
	internal static unsafe void MessageNodeAllocator_Destroy(std.MessageNodeAllocator* self, std.MessageListNodes._Node* _Ptr)
	{
	}

	/// <summary>
	/// Writes the node first, then validates the list pointer. A null list triggers the
	/// invalid-parameter handler before the list field is set.
	/// </summary>
	internal static unsafe std.MessageList.Iterator* MessageListIterator_Construct(std.MessageList.Iterator* self, std.MessageListNodes._Node* _Pnode, std.MessageList* _Plist)
	{
		*(int*)self = 0;
		*(int*)((nint)self + 4) = (int)_Pnode;
		if (_Plist == null)
		{
			_invalid_parameter_noinfo();
		}
		*(int*)self = (int)_Plist;
		return self;
	}

	/// <summary>
	/// Applies the same ownership check as the NotEquals form. Equality is decided only by the node
	/// pointer at offset 4.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool MessageListConstIterator_Equals(std.MessageList.ConstIterator* self, std.MessageList.ConstIterator* _Right)
	{
		uint list = (uint)(*(int*)self);
		if (list == 0u || (int)list != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return (byte)(*(int*)((nint)self + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) != 0;
	}

	internal static unsafe std.MessageListValue* MessageListValue_Construct(std.MessageListValue* self, std.MessageAllocator* _Al)
	{
		return self;
	}

	/// <summary>
	/// Copies a node pointer into uninitialized storage. A null destination is skipped rather than
	/// written.
	/// </summary>
	internal static unsafe void MessageNodePtrAllocator_ConstructElement(std.MessageNodePtrAllocator* self, std.MessageListNodes._Node** _Ptr, std.MessageListNodes._Node** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe void MessageNodePtrAllocator_Destroy(std.MessageNodePtrAllocator* self, std.MessageListNodes._Node** _Ptr)
	{
	}

	/// <summary>
	/// Builds a const iterator exactly as MessageListIterator_Construct builds a mutable one, with
	/// the same null-list check.
	/// </summary>
	internal static unsafe std.MessageList.ConstIterator* MessageListConstIterator_Construct(std.MessageList.ConstIterator* self, std.MessageListNodes._Node* _Pnode, std.MessageList* _Plist)
	{
		*(int*)self = 0;
		*(int*)((nint)self + 4) = (int)_Pnode;
		if (_Plist == null)
		{
			_invalid_parameter_noinfo();
		}
		*(int*)self = (int)_Plist;
		return self;
	}

	/// <summary>
	/// Returns the raw node pointer stored at offset 4 without checking the owning list.
	/// </summary>
	internal static unsafe std.MessageListNodes._Node* MessageListConstIterator_GetNode(std.MessageList.ConstIterator* self)
	{
		return (std.MessageListNodes._Node*)*(int*)((nint)self + 4);
	}

	/// <summary>
	/// Clears the container base's first int so it starts with nothing attached.
	/// </summary>
	internal static unsafe std.MessageContainerBase* MessageContainerBase_Construct(std.MessageContainerBase* self)
	{
		*(int*)self = 0;
		return self;
	}

	/// <summary>
	/// Reports a fixed cap of 1,073,741,823 (2^30 − 1) whatever the list holds.
	/// MessageAllocator_MaxSize returns the same figure.
	/// </summary>
	internal static unsafe uint MessageList_MaxSize(std.MessageList* self)
	{
		return 1073741823u;
	}

	internal static unsafe std.MessageListNodes* MessageListNodes_Construct(std.MessageListNodes* self, std.MessageAllocator* _Al)
	{
		return self;
	}

	/// <summary>
	/// Copies a CMessage pointer into place. The list stores pointers, so the messages themselves
	/// are not copied.
	/// </summary>
	internal static unsafe void MessageAllocator_ConstructElement(std.MessageAllocator* self, Crafty.Diagnostics.CMessage** _Ptr, Crafty.Diagnostics.CMessage** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe uint MessageAllocator_MaxSize(std.MessageAllocator* self)
	{
		return 1073741823u;
	}

	internal static unsafe void DestroyMessageNode(std.MessageListNodes._Node* _Ptr)
	{
	}

	internal static unsafe std.MessageNodePtrAllocator* MessageNodePtrAllocator_Construct(std.MessageNodePtrAllocator* self, std.MessageAllocator* other)
	{
		return self;
	}

	/// <summary>
	/// Free-standing copy helper with the same null-destination guard as the allocator
	/// ConstructElement methods. ConstructMessagePtr repeats the pattern for message pointers.
	/// </summary>
	internal static unsafe void ConstructMessageNodePtr(std.MessageListNodes._Node** _Ptr, std.MessageListNodes._Node** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe void DestroyMessageNodePtr(std.MessageListNodes._Node** _Ptr)
	{
	}

	internal static unsafe std.MessageNodeAllocator* MessageNodeAllocator_Construct(std.MessageNodeAllocator* self, std.MessageAllocator* other)
	{
		return self;
	}

	internal static unsafe void ConstructMessagePtr(Crafty.Diagnostics.CMessage** _Ptr, Crafty.Diagnostics.CMessage** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	/// <summary>
	/// Placement form that ignores size and returns the caller's storage, so construction happens
	/// in memory the caller already owns.
	/// </summary>
	internal static unsafe void* @new(uint size, void* _Where)
	{
		return _Where;
	}

	/// <summary>
	/// Clears elapsed (offset 0) and delta (offset 4), sets the long at offset 8 to 1 and zeroes
	/// the start and last stamps at offsets 16 and 24.
	/// </summary>
	internal static unsafe Crafty.Diagnostics.CPerformanceCounter* CPerformanceCounter_Construct(Crafty.Diagnostics.CPerformanceCounter* self)
	{
		*(float*)((nint)self + 4) = 0f;
		*(float*)self = 0f;
		*(long*)((nint)self + 8) = 1L;
		*(long*)((nint)self + 16) = 0L;
		*(long*)((nint)self + 24) = 0L;
		// The frequency slot at offset 32 is set to 1 before QueryPerformanceFrequency writes into
		// the same 64-bit location.
		Crafty.Diagnostics.CPerformanceCounter* frequency = (Crafty.Diagnostics.CPerformanceCounter*)((nint)self + 32);
		*(long*)frequency = 1L;
		QueryPerformanceFrequency((_LARGE_INTEGER*)frequency);
		return self;
	}

	/// <summary>
	/// Restarts timing. It resets elapsed and delta to zero and the long at offset 8 to 1, then
	/// takes a fresh counter reading.
	/// </summary>
	internal static unsafe void CPerformanceCounter_Start(Crafty.Diagnostics.CPerformanceCounter* self)
	{
		*(float*)((nint)self + 4) = 0f;
		*(float*)self = 0f;
		*(long*)((nint)self + 8) = 1L;
		Crafty.Diagnostics.CPerformanceCounter* startTime = (Crafty.Diagnostics.CPerformanceCounter*)((nint)self + 16);
		// Reads the counter into the start slot at offset 16, then copies it to offset 24, so both
		// stamps begin equal.
		QueryPerformanceCounter((_LARGE_INTEGER*)startTime);
		*(long*)((nint)self + 24) = *(long*)startTime;
	}

	/// <summary>
	/// Returns the stored elapsed float without reading the counter. The value changes only where
	/// other code writes offset 0, and GetDeltaTime reads offset 4 the same way.
	/// </summary>
	internal static unsafe float CPerformanceCounter_GetElapsedTime(Crafty.Diagnostics.CPerformanceCounter* self)
	{
		return *(float*)self;
	}

	internal static unsafe float CPerformanceCounter_GetDeltaTime(Crafty.Diagnostics.CPerformanceCounter* self)
	{
		return *(float*)((nint)self + 4);
	}

	/// <summary>
	/// The profile record begins with its name string, so the record pointer doubles as the CString
	/// pointer.
	/// </summary>
	internal static unsafe Crafty.Types.CString* CProfileInfo_GetName(Crafty.Diagnostics.CProfileInfo* self)
	{
		return (Crafty.Types.CString*)self;
	}

	internal static unsafe Crafty.Collections.CProfileInfoEnumerator* CProfileInfoEnumerator_Construct(Crafty.Collections.CProfileInfoEnumerator* self)
	{
		return self;
	}

	/// <summary>
	/// Does nothing for a null record. Otherwise it zeroes the float at offset 16 and the 64-bit
	/// value at offset 24 and leaves the name untouched.
	/// </summary>
	internal static unsafe void CProfiler_ResetProfile(Crafty.Diagnostics.CProfiler* self, Crafty.Diagnostics.CProfileInfo* pProfileInfo)
	{
		if (pProfileInfo != null)
		{
			*(float*)((nint)pProfileInfo + 16) = 0f;
			*(long*)((nint)pProfileInfo + 24) = 0L;
		}
	}

	/// <summary>
	/// The list wrapper embeds a list at offset 4, so offset 12 is that list's size field. The
	/// GetCount method reads the same slot.
	/// </summary>
	internal static unsafe byte CProfileInfoList_IsEmpty(Crafty.Collections.CProfileInfoList* self)
	{
		return (byte)(*(int*)((nint)self + 12) == 0 ? 1 : 0);
	}

	internal static unsafe uint CProfileInfoList_GetCount(Crafty.Collections.CProfileInfoList* self)
	{
		return (uint)(*(int*)((nint)self + 12));
	}

	/// <summary>
	/// Builds the end iterator for the embedded list at offset 4, using that list's sentinel head
	/// as the node.
	/// </summary>
	internal static unsafe std.ProfileInfoList.Iterator* CProfileInfoList_End(Crafty.Collections.CProfileInfoList* self, std.ProfileInfoList.Iterator* iterator)
	{
		std.ProfileInfoList* list = (std.ProfileInfoList*)((nint)self + 4);
		*(int*)((nint)iterator + 4) = *(int*)((nint)list + 4);
		*(int*)iterator = (int)list;
		return iterator;
	}

	internal static unsafe void CProfileInfoEnumerator_Destruct(Crafty.Collections.CProfileInfoEnumerator* self)
	{
	}

	/// <summary>
	/// Same sentinel setup as MessageList_Construct: the head node goes at offset 4 and the size at
	/// offset 8 starts at zero.
	/// </summary>
	internal static unsafe std.ProfileInfoList* ProfileInfoList_Construct(std.ProfileInfoList* self)
	{
		*(int*)((nint)self + 4) = (int)ProfileInfoList_BuyHeadNode(self);
		*(int*)((nint)self + 8) = 0;
		return self;
	}

	internal static unsafe void ProfileInfoList_Destruct(std.ProfileInfoList* self)
	{
		ProfileInfoList_Tidy(self);
	}

	/// <summary>
	/// Uses the same ownership check as the message iterators. It returns true when the nodes
	/// differ.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool ProfileInfoListConstIterator_NotEquals(std.ProfileInfoList.ConstIterator* self, std.ProfileInfoList.ConstIterator* _Right)
	{
		uint list = (uint)(*(int*)self);
		if (list == 0u || (int)list != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return (byte)((byte)(*(int*)((nint)self + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) == 0 ? 1 : 0) != 0;
	}

	/// <summary>
	/// Frees the name buffer under the non-negative check at offset 4. It frees the record itself
	/// only when bit 0 of flags is set.
	/// </summary>
	internal static unsafe void* CProfileInfo_ScalarDeletingDestructor(Crafty.Diagnostics.CProfileInfo* self, uint flags)
	{
		if (*(int*)((nint)self + 4) >= 0)
		{
			DeleteArray((void*)*(int*)((nint)self + 8));
		}
		if ((flags & 1u) != 0u)
		{
			delete((void*)self);
		}
		return (void*)self;
	}

	internal static unsafe void CProfileInfo_Destruct(Crafty.Diagnostics.CProfileInfo* self)
	{
		if (*(int*)((nint)self + 4) >= 0)
		{
			DeleteArray((void*)*(int*)((nint)self + 8));
		}
	}

	/// <summary>
	/// Two overloads fill a mutable or a const iterator the same way, with the list pointer and the
	/// sentinel head.
	/// </summary>
	internal static unsafe std.ProfileInfoList.Iterator* ProfileInfoList_End(std.ProfileInfoList* self, std.ProfileInfoList.Iterator* iterator)
	{
		*(int*)((nint)iterator + 4) = *(int*)((nint)self + 4);
		*(int*)iterator = (int)self;
		return iterator;
	}

	internal static unsafe std.ProfileInfoList.ConstIterator* ProfileInfoList_End(std.ProfileInfoList* self, std.ProfileInfoList.ConstIterator* iterator)
	{
		*(int*)((nint)iterator + 4) = *(int*)((nint)self + 4);
		*(int*)iterator = (int)self;
		return iterator;
	}

	/// <summary>
	/// Returns the element count at offset 8 as an unsigned value.
	/// </summary>
	internal static unsafe uint ProfileInfoList_Size(std.ProfileInfoList* self)
	{
		return (uint)(*(int*)((nint)self + 8));
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool ProfileInfoList_IsEmpty(std.ProfileInfoList* self)
	{
		return (byte)(*(int*)((nint)self + 8) == 0 ? 1 : 0) != 0;
	}

	internal static unsafe std.ProfileInfoListPtr* ProfileInfoListPtr_Construct(std.ProfileInfoListPtr* self, std.ProfileInfoAllocator* _Al)
	{
		return self;
	}

	internal static unsafe std.ProfileInfoAllocator* ProfileInfoAllocator_Construct(std.ProfileInfoAllocator* self)
	{
		return self;
	}

	[SpecialName]
	internal static unsafe std.ProfileInfoAllocator* ProfileInfoAllocator_Construct(std.ProfileInfoAllocator* self, std.ProfileInfoAllocator* other)
	{
		return self;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool ProfileInfoListConstIterator_Equals(std.ProfileInfoList.ConstIterator* self, std.ProfileInfoList.ConstIterator* _Right)
	{
		uint list = (uint)(*(int*)self);
		if (list == 0u || (int)list != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return (byte)(*(int*)((nint)self + 4) == *(int*)((nint)_Right + 4) ? 1 : 0) != 0;
	}

	/// <summary>
	/// Profile-list nodes use the message-list layout: next at 0, prev at 4 and the CProfileInfo
	/// pointer at 8.
	/// </summary>
	internal static unsafe std.ProfileInfoListNodes._Node** ProfileInfoListNode_NextRef(std.ProfileInfoListNodes._Node* _Pnode)
	{
		return (std.ProfileInfoListNodes._Node**)_Pnode;
	}

	internal static unsafe std.ProfileInfoListNodes._Node** ProfileInfoListNode_PrevRef(std.ProfileInfoListNodes._Node* _Pnode)
	{
		return (std.ProfileInfoListNodes._Node**)((nint)_Pnode + 4);
	}

	internal static unsafe Crafty.Diagnostics.CProfileInfo** ProfileInfoListNode_ValueRef(std.ProfileInfoListNodes._Node* _Pnode)
	{
		return (Crafty.Diagnostics.CProfileInfo**)((nint)_Pnode + 8);
	}

	internal static unsafe std.ProfileInfoListValue* ProfileInfoListValue_Construct(std.ProfileInfoListValue* self, std.ProfileInfoAllocator* _Al)
	{
		return self;
	}

	/// <summary>
	/// Deletes one node and ignores the count argument.
	/// </summary>
	internal static unsafe void ProfileInfoNodeAllocator_Deallocate(std.ProfileInfoNodeAllocator* self, std.ProfileInfoListNodes._Node* _Ptr, uint count)
	{
		delete((void*)_Ptr);
	}

	internal static unsafe void ProfileInfoNodeAllocator_Destroy(std.ProfileInfoNodeAllocator* self, std.ProfileInfoListNodes._Node* _Ptr)
	{
	}

	internal static unsafe void ProfileInfoNodePtrAllocator_ConstructElement(std.ProfileInfoNodePtrAllocator* self, std.ProfileInfoListNodes._Node** _Ptr, std.ProfileInfoListNodes._Node** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe void ProfileInfoNodePtrAllocator_Destroy(std.ProfileInfoNodePtrAllocator* self, std.ProfileInfoListNodes._Node** _Ptr)
	{
	}

	/// <summary>
	/// A null list pointer triggers the invalid-parameter handler after the node pointer has been
	/// stored.
	/// </summary>
	internal static unsafe std.ProfileInfoList.Iterator* ProfileInfoListIterator_Construct(std.ProfileInfoList.Iterator* self, std.ProfileInfoListNodes._Node* _Pnode, std.ProfileInfoList* _Plist)
	{
		*(int*)self = 0;
		*(int*)((nint)self + 4) = (int)_Pnode;
		if (_Plist == null)
		{
			_invalid_parameter_noinfo();
		}
		*(int*)self = (int)_Plist;
		return self;
	}

	internal static unsafe std.ProfileInfoList.ConstIterator* ProfileInfoListConstIterator_Construct(std.ProfileInfoList.ConstIterator* self, std.ProfileInfoListNodes._Node* _Pnode, std.ProfileInfoList* _Plist)
	{
		*(int*)self = 0;
		*(int*)((nint)self + 4) = (int)_Pnode;
		if (_Plist == null)
		{
			_invalid_parameter_noinfo();
		}
		*(int*)self = (int)_Plist;
		return self;
	}

	internal static unsafe std.ProfileInfoListNodes._Node* ProfileInfoListConstIterator_GetNode(std.ProfileInfoList.ConstIterator* self)
	{
		return (std.ProfileInfoListNodes._Node*)*(int*)((nint)self + 4);
	}

	internal static unsafe std.ProfileInfoContainerBase* ProfileInfoContainerBase_Construct(std.ProfileInfoContainerBase* self)
	{
		*(int*)self = 0;
		return self;
	}

	internal static unsafe std.ProfileInfoListNodes* ProfileInfoListNodes_Construct(std.ProfileInfoListNodes* self, std.ProfileInfoAllocator* _Al)
	{
		return self;
	}

	/// <summary>
	/// Same fixed 2^30 − 1 cap as the message list, which ProfileInfoAllocator_MaxSize also
	/// reports.
	/// </summary>
	internal static unsafe uint ProfileInfoList_MaxSize(std.ProfileInfoList* self)
	{
		return 1073741823u;
	}

	/// <summary>
	/// Copies only the CProfileInfo pointer into the destination slot, skipping a null destination.
	/// </summary>
	internal static unsafe void ProfileInfoAllocator_ConstructElement(std.ProfileInfoAllocator* self, Crafty.Diagnostics.CProfileInfo** _Ptr, Crafty.Diagnostics.CProfileInfo** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe uint ProfileInfoAllocator_MaxSize(std.ProfileInfoAllocator* self)
	{
		return 1073741823u;
	}

	internal static unsafe std.ProfileInfoNodePtrAllocator* ProfileInfoNodePtrAllocator_Construct(std.ProfileInfoNodePtrAllocator* self, std.ProfileInfoAllocator* other)
	{
		return self;
	}

	internal static unsafe void DestroyProfileInfoNode(std.ProfileInfoListNodes._Node* _Ptr)
	{
	}

	internal static unsafe void ConstructProfileInfoNodePtr(std.ProfileInfoListNodes._Node** _Ptr, std.ProfileInfoListNodes._Node** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	internal static unsafe void DestroyProfileInfoNodePtr(std.ProfileInfoListNodes._Node** _Ptr)
	{
	}

	internal static unsafe std.ProfileInfoNodeAllocator* ProfileInfoNodeAllocator_Construct(std.ProfileInfoNodeAllocator* self, std.ProfileInfoAllocator* other)
	{
		return self;
	}

	internal static unsafe void ConstructProfileInfoPtr(Crafty.Diagnostics.CProfileInfo** _Ptr, Crafty.Diagnostics.CProfileInfo** _Val)
	{
		if (_Ptr != null)
		{
			*(int*)_Ptr = *(int*)_Val;
		}
	}

	/// <summary>
	/// Narrows each double component to float and stores X, Y and Z at offsets 0, 4 and 8.
	/// </summary>
	internal static unsafe Crafty.Types.CVector3* CVector3_Construct(Crafty.Types.CVector3* self, double X, double Y, double Z)
	{
		*(float*)self = (float)X;
		*(float*)((nint)self + 4) = (float)Y;
		*(float*)((nint)self + 8) = (float)Z;
		return self;
	}

	internal static unsafe Crafty.Types.CColor4* CColor4_Construct(Crafty.Types.CColor4* self)
	{
		return self;
	}

	/// <summary>
	/// Default hooks: initialization reports success with 1, and the update and mouse-move hooks do
	/// nothing.
	/// </summary>
	internal static unsafe byte CEngine_OnInitialize(Crafty.Engine.CEngine* self)
	{
		return 1;
	}

	internal static unsafe void CEngine_OnUpdate(Crafty.Engine.CEngine* self)
	{
	}

	internal static unsafe void CEngine_OnMouseMove(Crafty.Engine.CEngine* self, int X, int Y)
	{
	}

	/// <summary>
	/// Returns the flag byte at offset 16 as is.
	/// </summary>
	internal static unsafe byte CEngine_IsRunning(Crafty.Engine.CEngine* self)
	{
		return *(byte*)((nint)self + 16);
	}

	/// <summary>
	/// Clears the byte at offset 17 only while the byte at offset 16 is nonzero. Otherwise nothing
	/// changes.
	/// </summary>
	internal static unsafe void CEngine_Stop(Crafty.Engine.CEngine* self)
	{
		if (*(byte*)((nint)self + 16) != 0)
		{
			*(sbyte*)((nint)self + 17) = 0;
		}
	}

	internal static unsafe void CEngine_ClearScreen(Crafty.Engine.CEngine* self)
	{
		// Scales each stored color byte at offsets 24 to 27 into 0..1 for OpenGL. For example, 255
		// becomes 1.0 and 128 becomes about 0.502.
		glClearColor((float)((uint)(*(byte*)((nint)self + 24)) / 255.0), (float)((uint)(*(byte*)((nint)self + 25)) / 255.0), (float)((uint)(*(byte*)((nint)self + 26)) / 255.0), (float)((uint)(*(byte*)((nint)self + 27)) / 255.0));
		// 16640 is GL_COLOR_BUFFER_BIT plus GL_DEPTH_BUFFER_BIT, so color and depth are cleared
		// together.
		glClear(16640u);
	}

	/// <summary>
	/// Flushes queued GL commands, then swaps buffers on the device context handle stored at offset
	/// 8. EndFrame does the same steps.
	/// </summary>
	internal static unsafe void CEngine_Present(Crafty.Engine.CEngine* self)
	{
		glFlush();
		SwapBuffers(*(int*)((nint)self + 8));
	}

	/// <summary>
	/// Frame start consists only of clearing the screen.
	/// </summary>
	internal static unsafe void CEngine_BeginFrame(Crafty.Engine.CEngine* self)
	{
		CEngine_ClearScreen(self);
	}

	internal static unsafe void CEngine_EndFrame(Crafty.Engine.CEngine* self)
	{
		glFlush();
		SwapBuffers(*(int*)((nint)self + 8));
	}

	/// <summary>
	/// Writes the unit vector into result and leaves self unchanged.
	/// </summary>
	internal static unsafe Crafty.Types.CVector3* CVector3_Normalize(Crafty.Types.CVector3* self, Crafty.Types.CVector3* result)
	{
		float length;
		double z;
		double x;
		double y = *(float*)((nint)self + 4);
		x = *(float*)self;
		z = *(float*)((nint)self + 8);
		// For (3, 4, 0) the length is 5, the reciprocal is 0.2 and the result is (0.6, 0.8, 0).
		length = (float)Math.Sqrt((double)(float)(x * x + y * y + z * z));
		// A zero length is left at zero rather than inverted, so a zero vector comes out as (0, 0,
		// 0) and nothing is divided by zero.
		if (length != 0f)
		{
			length = (float)(1.0 / (double)length);
		}
		*(float*)result = (float)((double)(*(float*)self) * (double)length);
		*(float*)((nint)result + 4) = (float)((double)length * (double)(*(float*)((nint)self + 4)));
		*(float*)((nint)result + 8) = (float)((double)(*(float*)((nint)self + 8)) * (double)length);
		return result;
	}

	/// <summary>
	/// Zeroes the two leading bytes and sets the int at offset 4 to 1. It sets floats 8, 12 and 16
	/// to 0, 1 and 1, and clears two three-byte groups at 20 and 23. Each of the two float triples
	/// at 28 and 40 becomes (1, 0, 0).
	/// </summary>
	internal static unsafe Crafty.Engine.CFogManager* CFogManager_Construct(Crafty.Engine.CFogManager* self)
	{
		*(sbyte*)self = 0;
		*(sbyte*)((nint)self + 1) = 0;
		*(int*)((nint)self + 4) = 1;
		*(float*)((nint)self + 8) = 0f;
		*(float*)((nint)self + 12) = 1f;
		*(float*)((nint)self + 16) = 1f;
		*(sbyte*)((nint)self + 20) = 0;
		*(sbyte*)((nint)self + 20 + 1) = 0;
		*(sbyte*)((nint)self + 20 + 2) = 0;
		*(sbyte*)((nint)self + 23) = 0;
		*(sbyte*)((nint)self + 23 + 1) = 0;
		*(sbyte*)((nint)self + 23 + 2) = 0;
		*(float*)((nint)self + 28) = 1f;
		*(float*)((nint)self + 28 + 4) = 0f;
		*(float*)((nint)self + 28 + 8) = 0f;
		*(float*)((nint)self + 40) = 1f;
		*(float*)((nint)self + 40 + 4) = 0f;
		*(float*)((nint)self + 40 + 8) = 0f;
		return self;
	}

	internal static unsafe void CFogManager_Destruct(Crafty.Engine.CFogManager* self)
	{
	}

	/// <summary>
	/// Checks the point against six planes of four floats each (a, b, c, d) at a 16-byte stride.
	/// The point is outside as soon as a·x + b·y + c·z + d is negative for any plane.
	/// </summary>
	internal static unsafe byte CFrustum_ContainsPoint(Crafty.Engine.CFrustum* self, Crafty.Types.CVector3* Vector)
	{
		// Example: plane (0, 0, 1, −1) and a point with z = 0.5 give −0.5, so the function returns
		// 0. A point exactly on a plane gives 0 and still counts as inside.
		if ((double)(*(float*)((nint)self + 4)) * (double)(*(float*)((nint)Vector + 4)) + (double)(*(float*)Vector) * (double)(*(float*)self) + (double)(*(float*)((nint)self + 8)) * (double)(*(float*)((nint)Vector + 8)) + *(float*)((nint)self + 12) < 0.0)
		{
			return 0;
		}
		if ((double)(*(float*)((nint)self + 16)) * (double)(*(float*)Vector) + (double)(*(float*)((nint)self + 20)) * (double)(*(float*)((nint)Vector + 4)) + (double)(*(float*)((nint)self + 24)) * (double)(*(float*)((nint)Vector + 8)) + *(float*)((nint)self + 28) < 0.0)
		{
			return 0;
		}
		if ((double)(*(float*)((nint)self + 32)) * (double)(*(float*)Vector) + (double)(*(float*)((nint)self + 36)) * (double)(*(float*)((nint)Vector + 4)) + (double)(*(float*)((nint)self + 40)) * (double)(*(float*)((nint)Vector + 8)) + *(float*)((nint)self + 44) < 0.0)
		{
			return 0;
		}
		if ((double)(*(float*)((nint)self + 48)) * (double)(*(float*)Vector) + (double)(*(float*)((nint)self + 52)) * (double)(*(float*)((nint)Vector + 4)) + (double)(*(float*)((nint)self + 56)) * (double)(*(float*)((nint)Vector + 8)) + *(float*)((nint)self + 60) < 0.0)
		{
			return 0;
		}
		if ((double)(*(float*)((nint)self + 64)) * (double)(*(float*)Vector) + (double)(*(float*)((nint)self + 68)) * (double)(*(float*)((nint)Vector + 4)) + (double)(*(float*)((nint)self + 72)) * (double)(*(float*)((nint)Vector + 8)) + *(float*)((nint)self + 76) < 0.0)
		{
			return 0;
		}
		if ((double)(*(float*)((nint)self + 80)) * (double)(*(float*)Vector) + (double)(*(float*)((nint)self + 84)) * (double)(*(float*)((nint)Vector + 4)) + (double)(*(float*)((nint)self + 88)) * (double)(*(float*)((nint)Vector + 8)) + *(float*)((nint)self + 92) < 0.0)
		{
			return 0;
		}
		return 1;
	}

	internal static unsafe byte CFrustum_ContainsBox(Crafty.Engine.CFrustum* self, Crafty.Types.CAlignedBoundingBox* BoundingBox)
	{
		Crafty.Engine.CFrustum* plane;
		uint index = 0u;
		// plane starts at offset 8, so plane−8, plane−4, plane and plane+4 address a, b, c and d
		// of the current plane. Each loop step moves 16 bytes to the next plane.
		plane = (Crafty.Engine.CFrustum*)((nint)self + 8);
		do
		{
			// Builds the eight corners from the minimum (offsets 0, 4, 8) and maximum (offsets 12,
			// 16, 20) coordinates. The box is rejected only when no corner is strictly in front of
			// one plane; one positive corner keeps testing.
			if (!((double)(*(float*)((nint)plane - 8)) * (double)(*(float*)BoundingBox) + (double)(*(float*)((nint)plane - 4)) * (double)(*(float*)((nint)BoundingBox + 4)) + (double)(*(float*)plane) * (double)(*(float*)((nint)BoundingBox + 8)) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)BoundingBox + 12)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)((nint)plane - 4)) * (double)(*(float*)((nint)BoundingBox + 4)) + (double)(*(float*)plane) * (double)(*(float*)((nint)BoundingBox + 8)) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)plane - 4)) * (double)(*(float*)((nint)BoundingBox + 16)) + (double)(*(float*)((nint)plane - 8)) * (double)(*(float*)BoundingBox) + (double)(*(float*)plane) * (double)(*(float*)((nint)BoundingBox + 8)) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)plane - 4)) * (double)(*(float*)((nint)BoundingBox + 16)) + (double)(*(float*)((nint)BoundingBox + 12)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)plane) * (double)(*(float*)((nint)BoundingBox + 8)) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)plane - 8)) * (double)(*(float*)BoundingBox) + (double)(*(float*)((nint)plane - 4)) * (double)(*(float*)((nint)BoundingBox + 4)) + (double)(*(float*)plane) * (double)(*(float*)((nint)BoundingBox + 20)) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)BoundingBox + 12)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)((nint)plane - 4)) * (double)(*(float*)((nint)BoundingBox + 4)) + (double)(*(float*)plane) * (double)(*(float*)((nint)BoundingBox + 20)) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)plane - 4)) * (double)(*(float*)((nint)BoundingBox + 16)) + (double)(*(float*)((nint)plane - 8)) * (double)(*(float*)BoundingBox) + (double)(*(float*)plane) * (double)(*(float*)((nint)BoundingBox + 20)) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)plane - 4)) * (double)(*(float*)((nint)BoundingBox + 16)) + (double)(*(float*)((nint)BoundingBox + 12)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)plane) * (double)(*(float*)((nint)BoundingBox + 20)) + *(float*)((nint)plane + 4) > 0.0))
			{
				return 0;
			}
			// Returns 1 after all six planes pass, so a box straddling a plane still counts as
			// contained.
			index++;
			plane = (Crafty.Engine.CFrustum*)((nint)plane + 16);
		}
		while (index < 6u);
		return 1;
	}

	/// <summary>
	/// Same six-plane rejection test, applied to a box stored as eight explicit corners.
	/// </summary>
	internal static unsafe byte CFrustum_ContainsBox(Crafty.Engine.CFrustum* self, Crafty.Types.CBoundingBox* BoundingBox)
	{
		Crafty.Engine.CFrustum* plane;
		uint index = 0u;
		Crafty.Types.CBoundingBox* cornerZ;
		// Corners are consecutive x, y, z float triples at a 12-byte stride. cornerY and cornerZ
		// point at the first corner's y and z.
		Crafty.Types.CBoundingBox* cornerY = (Crafty.Types.CBoundingBox*)((nint)BoundingBox + 4);
		cornerZ = (Crafty.Types.CBoundingBox*)((nint)BoundingBox + 8);
		plane = (Crafty.Engine.CFrustum*)((nint)self + 8);
		do
		{
			// Corner k's coordinates sit at offsets 12k, 12k+4 and 12k+8, covering bytes 0 to 92.
			// The plane is rejected only when every corner evaluates to zero or less.
			if (!((double)(*(float*)((nint)plane - 8)) * (double)(*(float*)BoundingBox) + (double)(*(float*)((nint)plane - 4)) * (double)(*(float*)cornerY) + (double)(*(float*)plane) * (double)(*(float*)cornerZ) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)BoundingBox + 16)) * (double)(*(float*)((nint)plane - 4)) + (double)(*(float*)((nint)BoundingBox + 12)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)((nint)BoundingBox + 20)) * (double)(*(float*)plane) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)BoundingBox + 28)) * (double)(*(float*)((nint)plane - 4)) + (double)(*(float*)((nint)BoundingBox + 24)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)((nint)BoundingBox + 32)) * (double)(*(float*)plane) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)BoundingBox + 40)) * (double)(*(float*)((nint)plane - 4)) + (double)(*(float*)((nint)BoundingBox + 36)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)((nint)BoundingBox + 44)) * (double)(*(float*)plane) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)BoundingBox + 52)) * (double)(*(float*)((nint)plane - 4)) + (double)(*(float*)((nint)BoundingBox + 48)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)((nint)BoundingBox + 56)) * (double)(*(float*)plane) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)BoundingBox + 64)) * (double)(*(float*)((nint)plane - 4)) + (double)(*(float*)((nint)BoundingBox + 60)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)((nint)BoundingBox + 68)) * (double)(*(float*)plane) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)BoundingBox + 76)) * (double)(*(float*)((nint)plane - 4)) + (double)(*(float*)((nint)BoundingBox + 72)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)((nint)BoundingBox + 80)) * (double)(*(float*)plane) + *(float*)((nint)plane + 4) > 0.0) && !((double)(*(float*)((nint)BoundingBox + 88)) * (double)(*(float*)((nint)plane - 4)) + (double)(*(float*)((nint)BoundingBox + 84)) * (double)(*(float*)((nint)plane - 8)) + (double)(*(float*)((nint)BoundingBox + 92)) * (double)(*(float*)plane) + *(float*)((nint)plane + 4) > 0.0))
			{
				return 0;
			}
			index++;
			plane = (Crafty.Engine.CFrustum*)((nint)plane + 16);
		}
		while (index < 6u);
		return 1;
	}
}

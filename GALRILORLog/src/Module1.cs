internal partial class Module1
{
	/// <summary>
	/// Guards OnUnloadEvent: the first caller swaps it from 0 to 1 with Interlocked.Exchange, and
	/// every later caller sees 1 and skips the body until ResetUnloadHandlerOnceFlag stores 0
	/// again. FixedAddressValueType gives the static one pinned location, so its address does not
	/// move.
	/// </summary>
	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal static int unloadHandlerOnceFlag;

	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal static global::b.Progress.State gu;

	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal static bool gw;

	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal static global::b.Progress.State gz;

	/// <summary>
	/// OnUnloadEvent does nothing while this holds 0, and qk stores 0 here.
	/// </summary>
	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal static int hb;

	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal static global::b.Progress.State he;

	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal static global::b.Progress.State hh;

	/// <summary>
	/// Capacity of the appdomain exit list in entries. _initatexit_app_domain sets it to 32, which
	/// is how many 4-byte function pointers fit in the 128-byte block it allocates.
	/// </summary>
	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal static uint __exit_list_size_app_domain;

	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal static global::b.j hy;

	/// <summary>
	/// Start of the appdomain exit list, stored in the form returned by _encode_pointer, so it has
	/// to go through _decode_pointer before it can be dereferenced. Right after
	/// _initatexit_app_domain it equals __onexitend_app_domain, which is how an empty list looks.
	/// </summary>
	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal unsafe static delegate*<void>* __onexitbegin_app_domain;

	/// <summary>
	/// End of the used part of the appdomain exit list, also kept in encoded form. Start and end
	/// match right after setup.
	/// </summary>
	[global::System.Runtime.CompilerServices.FixedAddressValueType]
	internal unsafe static delegate*<void>* __onexitend_app_domain;

	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void* _getFiberPtrId();

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void _amsg_exit(int p0);

	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void __security_init_cookie();

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void Sleep(uint p0);

	/// <summary>
	/// LanguageSupportInitialize's catch passes the message last stored in the GC handle, together
	/// with the caught exception, to this overload.
	/// </summary>
	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void aji(string p0, global::System.Exception p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void aji(string p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void ajj();

	/// <summary>
	/// CleanupOnInitFailure passes the initialization exception first and the exception thrown
	/// during its own cleanup second.
	/// </summary>
	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void ajk(global::System.Exception p0, global::System.Exception p1);

	/// <summary>
	/// RegisterUnloadEvents hands OnUnloadEvent to this as an EventHandler.
	/// </summary>
	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void ajl(global::System.EventHandler p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void _cexit();

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void terminate();

	/// <summary>
	/// _initatexit_m and _initatexit_app_domain pass each freshly allocated exit-list block through
	/// this before storing it, so the static fields never hold the raw address.
	/// </summary>
	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void* _encode_pointer(void* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void* _decode_pointer(void* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void* _encoded_null();

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int __FrameUnwindFilter(global::_EXCEPTION_POINTERS* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void __CxxUnregisterExceptionObject(void* p0, int p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern int __CxxQueryExceptionSize();

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int __CxxDetectRethrow(void* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int __CxxRegisterExceptionObject(void* p0, void* p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int __CxxExceptionFilter(void* p0, void* p1, int p2, void* p3);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int PostMessageW(global::HWND__* p0, uint p1, uint p2, int p3);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int GetClassNameA(global::HWND__* p0, sbyte* p1, int p2);

	/// <summary>
	/// SendMessage forwards its four arguments here unchanged and returns this result.
	/// </summary>
	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int SendMessageW(global::HWND__* p0, uint p1, uint p2, int p3);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.ax* ajn(global::std.ax* p0, global::std.ax* p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void ajo(global::std.ax* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern sbyte* ajp(global::std.ax* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.bg* ajq(global::std.bg* p0, char* p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void ajr(global::std.bg* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern char* ajs(global::std.bg* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.bx* ajt(global::std.bx* p0, global::std.bx* p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.ca* aju(global::std.ca* p0, global::std.ca* p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern sbyte* ajv(global::std.exception* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.exception* ajw(global::std.exception* p0, global::std.exception* p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void ajx(void* p0);

	/// <summary>
	/// The vector release helpers, the node and element deallocators, ManagedStringWrapperDestroy
	/// and the deleting destructor all free memory through this.
	/// </summary>
	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void delete(void* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void ajy(global::std.exception* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int wcstombs_s(uint* p0, sbyte* p1, uint p2, char* p3, uint p4);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void* @new(uint p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.ax* ajn(global::std.ax* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.ax* ajn(global::std.ax* p0, sbyte* p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.ax* ajz(global::std.ax* p0, sbyte* p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void aka(global::std.ax* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern uint akb(global::std.ax* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.bx* ajt(global::std.bx* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void akc(global::std.bx* p0, sbyte* p1, uint p2);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern sbyte* akd(global::std.bx* p0, uint p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern uint ake(global::std.bx* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int _strnicmp(sbyte* p0, sbyte* p1, uint p2);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void* CreateFileW(char* p0, uint p1, uint p2, global::_SECURITY_ATTRIBUTES* p3, uint p4, uint p5, void* p6);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::HINSTANCE__* LoadLibraryW(char* p0);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int FreeLibrary(global::HINSTANCE__* p0);

	/// <summary>
	/// The checked accessors and iterator constructors call this when an index, range or container
	/// check fails. None of them return early after the call, so they still compute and return
	/// their pointer.
	/// </summary>
	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public static extern void _invalid_parameter_noinfo();

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern void _CxxThrowException(void* p0, global::_s__ThrowInfo* p1);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.exception* ajw(global::std.exception* p0);

	/// <summary>
	/// Every copy helper in this class passes the same byte count as both the destination size and
	/// the copy length. The memmove semantics let the source and destination ranges overlap.
	/// </summary>
	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int memmove_s(void* p0, uint p1, void* p2, uint p3);

	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.ThisCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern global::std.exception* ajw(global::std.exception* p0, sbyte** p1);

	/// <summary>
	/// tb, tc and HandleReset close through this only when the stored value is neither 0 nor all
	/// bits set.
	/// </summary>
	[global::System.Runtime.InteropServices.DllImportAttribute("", CallingConvention = global::System.Runtime.InteropServices.CallingConvention.StdCall, EntryPoint = "", SetLastError = true)]
	[global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
	[global::System.Security.SuppressUnmanagedCodeSecurityAttribute]
	public unsafe static extern int CloseHandle(void* p0);

	/// <summary>
	/// Returns false only when __native_dllmain_reason holds uint.MaxValue. Every other value
	/// returns true, including the 0 and 1 that IsInProcessDetach and IsInProcessAttach test for.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static bool IsInDllMain()
	{
		int result;
		if (__native_dllmain_reason == uint.MaxValue)
		{
			result = 0;
		}
		else
		{
			result = 1;
		}
		// Narrowing to byte keeps the 0 or 1 exactly, and the U1 marshaling on the return sends it
		// as a one-byte bool. The same pattern recurs in the other predicates below.
		return (byte)result != 0;
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static bool IsInProcessAttach()
	{
		// True only for reason 1; uint.MaxValue or any other value gives false.
		return (byte)((__native_dllmain_reason == 1) ? 1 : 0) != 0;
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static bool IsInProcessDetach()
	{
		// True only for reason 0. Because 0 is not uint.MaxValue, a true result here implies that
		// IsInDllMain is also true.
		return (byte)((__native_dllmain_reason == 0) ? 1 : 0) != 0;
	}

	/// <summary>
	/// Applies the same sentinel rule as IsInDllMain to __native_vcclrit_reason: only uint.MaxValue
	/// yields false.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static bool IsInVcclrit()
	{
		int result;
		if (__native_vcclrit_reason == uint.MaxValue)
		{
			result = 0;
		}
		else
		{
			result = 1;
		}
		return (byte)result != 0;
	}

	/// <summary>
	/// Inlines the three checks above and returns false in exactly one case:
	/// __native_dllmain_reason is 0 or 1 and __native_vcclrit_reason is uint.MaxValue. For example,
	/// dllmain 1 with vcclrit MaxValue gives false. Dllmain 2 gives true whatever vcclrit holds,
	/// and dllmain MaxValue gives true at the first test.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static bool qd()
	{
		int result;
		if (__native_dllmain_reason == uint.MaxValue)
		{
			result = 0;
		}
		else
		{
			result = 1;
		}
		// A dllmain reason of uint.MaxValue answers true before the vcclrit reason is looked at.
		if ((byte)result == 0)
		{
			return true;
		}
		int result2;
		if (__native_vcclrit_reason == uint.MaxValue)
		{
			result2 = 0;
		}
		else
		{
			result2 = 1;
		}
		// Any recorded vcclrit reason also answers true, even when the dllmain reason is 0 or 1.
		if ((byte)result2 != 0)
		{
			return true;
		}
		int result3;
		// This point is reached only with a dllmain reason other than MaxValue and a vcclrit
		// reason of MaxValue. True here means the dllmain reason is some value other than 1 or 0.
		if ((byte)((__native_dllmain_reason == 1) ? 1 : 0) == 0 && (byte)((__native_dllmain_reason == 0) ? 1 : 0) == 0)
		{
			result3 = 1;
		}
		else
		{
			result3 = 0;
		}
		return (byte)result3 != 0;
	}

	/// <summary>
	/// Ignores cookie and returns 0. The KeepAlive call receives a boxed constant, not anything the
	/// caller passed.
	/// </summary>
	internal unsafe static int qe(void* cookie)
	{
		global::System.GC.KeepAlive(int.MaxValue);
		return 0;
	}

	/// <summary>
	/// True when qf() holds and hj is false, or when qg() holds, hl is false and
	/// __native_startup_state is 0. The || evaluates left to right, so qg() runs only when the
	/// first clause is false.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static bool qh()
	{
		int result;
		if ((qf() && !hj) || (qg() && !hl && 0 == (int)__native_startup_state))
		{
			result = 1;
		}
		else
		{
			result = 0;
		}
		return (byte)result != 0;
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static bool qi()
	{
		return hk;
	}

	/// <summary>
	/// qk and the resets below each put a single static back to zero or its default value. They
	/// touch nothing else, so a caller has to invoke each one it needs.
	/// </summary>
	internal static void qk()
	{
		hb = 0;
	}

	internal static void ResetUnloadHandlerOnceFlag()
	{
		unloadHandlerOnceFlag = 0;
	}

	internal static void qm()
	{
		gw = false;
	}

	internal static void qn()
	{
		he = default(global::b.Progress.State);
	}

	internal static void qo()
	{
		gz = default(global::b.Progress.State);
	}

	internal static void qp()
	{
		hh = default(global::b.Progress.State);
	}

	internal static void qq()
	{
		gu = default(global::b.Progress.State);
	}

	/// <summary>
	/// Overwrites the handle's message before calling qj. If an exception escapes from qj, the text
	/// later read with GcHandleGetString names this stage rather than an earlier one.
	/// </summary>
	internal unsafe static void InitializeDefaultAppDomain(global::b.LanguageSupport* h)
	{
		GcHandleSetString((e*)h, "The C++ module failed to load while attempting to initialize the default appdomain.\n");
		qj();
	}

	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	internal unsafe static void RegisterUnloadEvents(global::b.LanguageSupport* h)
	{
		// The message is set first, so a failure while registering OnUnloadEvent is reported with
		// this text.
		GcHandleSetString((e*)h, "The C++ module failed to load during registration for the unload events.\n");
		ajl(OnUnloadEvent);
	}

	internal static void InvokeAppExitCallback()
	{
		_app_exit_callback();
	}

	/// <summary>
	/// Runs _exit_callback, then clears hj. Only when hu is set does it call _cexit, reset
	/// __native_startup_state to its default and clear hu; hl is cleared in every case. The cookie
	/// is not read, and the result is always 0.
	/// </summary>
	internal unsafe static int RunExitCallbackAndCleanup(void* cookie)
	{
		_exit_callback();
		hj = false;
		if (hu)
		{
			// _cexit runs before the startup state is reset, and hu is cleared last. A second call
			// made with hu already false skips this whole block.
			_cexit();
			__native_startup_state = default(global::__enative_startup_state);
			hu = false;
		}
		hl = false;
		return 0;
	}

	/// <summary>
	/// Does its work at most once per reset of unloadHandlerOnceFlag, and only while hb is nonzero.
	/// It decrements hm and always runs _app_exit_callback. It then calls ra() only if the
	/// decrement reached 0, so ra() follows the callback only for the final count.
	/// </summary>
	[global::System.Runtime.ConstrainedExecution.ReliabilityContractAttribute(global::System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, global::System.Runtime.ConstrainedExecution.Cer.Success)]
	[global::System.Runtime.ConstrainedExecution.PrePrepareMethodAttribute]
	internal static void OnUnloadEvent(object source, global::System.EventArgs arguments)
	{
		// The && short-circuits, so while hb is 0 the exchange never runs and the once flag stays
		// 0 for a later event.
		if (hb != 0 && global::System.Threading.Interlocked.Exchange(ref unloadHandlerOnceFlag, 1) == 0)
		{
			// The decrement result is captured before the callback runs. With hm at 2 it drops to
			// 1 and ra() is skipped; with hm at 1 it reaches 0 and ra() runs after the callback.
			bool result = global::System.Threading.Interlocked.Decrement(ref hm) == 0;
			_app_exit_callback();
			if ((byte)(result ? 1 : 0) != 0)
			{
				ra();
			}
		}
	}

	/// <summary>
	/// Undoes the count added in LanguageSupportInitialize with the same decrement, callback and
	/// conditional ra() sequence as OnUnloadEvent, but without the once flag. If that cleanup
	/// throws, both the original and the new exception go to ajk, and the cleanup exception is not
	/// rethrown.
	/// </summary>
	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	[global::System.Runtime.ConstrainedExecution.ReliabilityContractAttribute(global::System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, global::System.Runtime.ConstrainedExecution.Cer.Success)]
	internal unsafe static void CleanupOnInitFailure(global::b.LanguageSupport* h, global::System.Exception innerException)
	{
		try
		{
			bool result = (byte)((global::System.Threading.Interlocked.Decrement(ref hm) == 0) ? 1 : 0) != 0;
			InvokeAppExitCallback();
			if ((byte)(result ? 1 : 0) != 0)
			{
				ra();
			}
		}
		catch (global::System.Exception e)
		{
			ajk(innerException, e);
		}
	}

	/// <summary>
	/// Counts this module into hm, then calls qx(h). If anything throws, the count is rolled back
	/// through CleanupOnInitFailure when it was taken, and the message last stored in the handle is
	/// passed to aji with the exception. LanguageSupportCtor must have allocated the handle first,
	/// because every GcHandle call here reads it.
	/// </summary>
	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	[global::System.Runtime.ConstrainedExecution.ReliabilityContractAttribute(global::System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, global::System.Runtime.ConstrainedExecution.Cer.Success)]
	internal unsafe static void LanguageSupportInitialize(global::b.LanguageSupport* h)
	{
		bool isWrappedExceptionOnUnload = false;
		global::System.Runtime.CompilerServices.RuntimeHelpers.PrepareConstrainedRegions();
		try
		{
			GcHandleSetString((e*)h, "The C++ module failed to load.\n");
			// The empty try with its work in the finally keeps the increment and the flag update
			// together. A thread abort is not delivered inside a finally block, so hm is never
			// incremented without isWrappedExceptionOnUnload also becoming true.
			global::System.Runtime.CompilerServices.RuntimeHelpers.PrepareConstrainedRegions();
			try
			{
			}
			finally
			{
				global::System.Threading.Interlocked.Increment(ref hm);
				isWrappedExceptionOnUnload = true;
			}
			qx(h);
		}
		catch (global::System.Exception innerException)
		{
			// Rolls back only when the increment happened. An exception from the first
			// GcHandleSetString call, which runs before the finally, leaves hm untouched, so no
			// decrement may follow it.
			if (isWrappedExceptionOnUnload)
			{
				CleanupOnInitFailure(h, innerException);
			}
			// Reads whichever message was stored last, so a stage that overwrote it, such as
			// InitializeDefaultAppDomain, is the one reported.
			aji(GcHandleGetString((e*)h), innerException);
		}
	}

	/// <summary>
	/// Must run before any GcHandleSetString or GcHandleGetString on h. LanguageSupportDtor
	/// releases the same handle.
	/// </summary>
	internal unsafe static global::b.LanguageSupport* LanguageSupportCtor(global::b.LanguageSupport* h)
	{
		GcHandleAlloc((e*)h);
		return h;
	}

	internal unsafe static void LanguageSupportDtor(global::b.LanguageSupport* h)
	{
		GcHandleFree((e*)h);
	}

	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	internal unsafe static e* GcHandleAlloc(e* h)
	{
		// Allocates a normal handle with no target yet and stores its pointer value as a 32-bit
		// int in the first word of h. The get, set and free helpers read it back at the same
		// width.
		global::System.IntPtr intPtr = (nint)global::System.Runtime.InteropServices.GCHandle.Alloc(null);
		*(int*)h = (int)intPtr.ToPointer();
		return h;
	}

	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	internal unsafe static void GcHandleFree(e* h)
	{
		// Rebuilds the GCHandle from the stored word and frees it. It then stores 0, so the slot
		// no longer holds the freed handle value.
		nint value = new global::System.IntPtr(*(int*)h);
		global::System.Runtime.InteropServices.GCHandle gCHandle = (global::System.Runtime.InteropServices.GCHandle)value;
		gCHandle.Free();
		*(int*)h = 0;
	}

	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	internal unsafe static e* GcHandleSetString(e* h, string t)
	{
		nint value = new global::System.IntPtr(*(int*)h);
		global::System.Runtime.InteropServices.GCHandle gCHandle = (global::System.Runtime.InteropServices.GCHandle)value;
		// Replaces the previous target; the string that was there is no longer referenced by the
		// handle.
		gCHandle.Target = t;
		return h;
	}

	internal unsafe static string GcHandleGetString(e* h)
	{
		nint value = new global::System.IntPtr(*(int*)h);
		global::System.Runtime.InteropServices.GCHandle gCHandle = (global::System.Runtime.InteropServices.GCHandle)value;
		// Returns null when no string has been set since GcHandleAlloc, because the handle was
		// created with a null target.
		return (string)gCHandle.Target;
	}

	internal unsafe static void rp()
	{
		_atexit_m_appdomain(&rq);
	}

	/// <summary>
	/// Calls rl() only when rm() is false, then asks rm() again, so the result reflects the state
	/// after that one attempt. On that path rm() runs twice.
	/// </summary>
	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static bool rt()
	{
		if (!rm())
		{
			rl();
		}
		return rm();
	}

	/// <summary>
	/// Returns 1 only when rt() is true, after setting up the list. Otherwise it returns 0 and
	/// leaves ib, ic and ia as they were.
	/// </summary>
	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	internal unsafe static int _initatexit_m()
	{
		bool flag = true;
		int result = 0;
		if (rt() == flag)
		{
			// 128 bytes hold 32 four-byte function pointers, which is the 32 stored in ia. The
			// block comes from AllocHGlobal, and nothing in this method frees it.
			global::System.IntPtr intPtr = global::System.Runtime.InteropServices.Marshal.AllocHGlobal(128);
			// ib and ic receive the same encoded pointer, so the list starts with its start equal
			// to its end.
			ib = (delegate*<void>*)_encode_pointer(intPtr.ToPointer());
			ic = ib;
			ia = 32u;
			result = 1;
		}
		return result;
	}

	/// <summary>
	/// Performs the same setup as _initatexit_m on the appdomain fields, except that it returns 1
	/// whether or not rt() succeeded. Its result therefore does not tell the caller that the list
	/// was created.
	/// </summary>
	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	internal unsafe static int _initatexit_app_domain()
	{
		bool flag = true;
		if (rt() == flag)
		{
			global::System.IntPtr intPtr = global::System.Runtime.InteropServices.Marshal.AllocHGlobal(128);
			__onexitbegin_app_domain = (delegate*<void>*)_encode_pointer(intPtr.ToPointer());
			__onexitend_app_domain = __onexitbegin_app_domain;
			__exit_list_size_app_domain = 32u;
		}
		return 1;
	}

	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	internal unsafe static void ru(global::b.j* h, object value)
	{
		*(int*)h = 0;
		ry(h, value);
	}

	/// <summary>
	/// A zero word yields null. Otherwise the method returns the GCHandle struct itself, boxed as a
	/// ValueType, not the handle's Target; a caller that wants the object must read Target from it.
	/// </summary>
	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	internal unsafe static global::System.ValueType rx(global::b.j* h)
	{
		uint num = (uint)(*(int*)h);
		if (num != 0)
		{
			nint value = new global::System.IntPtr(num);
			return (global::System.ValueType)global::System.Runtime.InteropServices.GCHandle.FromIntPtr(value);
		}
		return null;
	}

	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	internal static global::System.ModuleHandle GetThisModuleHandle()
	{
		return typeof(global::b.ThisModule).Module.ModuleHandle;
	}

	/// <summary>
	/// The parameter carries a metadata method token in a function-pointer type. The token is cast
	/// to int, resolved against this module's handle, and the native-callable address from
	/// GetFunctionPointer is returned. The token is interpreted in this module's metadata only.
	/// </summary>
	[global::System.Diagnostics.DebuggerStepThroughAttribute]
	internal unsafe static delegate*<void*> ResolveMethodTokenToFunctionPointer(delegate*<void*> methodToken)
	{
		global::System.IntPtr functionPointer = GetThisModuleHandle().ResolveMethodHandle((int)methodToken).GetFunctionPointer();
		return (delegate*<void*>)functionPointer.ToPointer();
	}

	internal unsafe static int SendMessage(global::HWND__* hWnd, uint Msg, uint wParam, int lParam)
	{
		return SendMessageW(hWnd, Msg, wParam, lParam);
	}

	/// <summary>
	/// Treats the string object 12 bytes into the exception as the message and returns ajp of it.
	/// RuntimeErrorWhat uses the same offset, so both types must keep that layout.
	/// </summary>
	internal unsafe static sbyte* LogicErrorWhat(global::std.logic_error* h)
	{
		return ajp((global::std.ax*)((byte*)h + 12));
	}

	internal unsafe static sbyte* RuntimeErrorWhat(global::std.runtime_error* h)
	{
		return ajp((global::std.ax*)((byte*)h + 12));
	}

	/// <summary>
	/// Builds an STFLog from native channel records and writes it to filePath. Each entry of
	/// channels is a 32-bit pointer to a record with a name pointer at offset 0, a units pointer at
	/// 4, a type code at 8, a 16-bit sample count at 12 and a data pointer at 16. Type 4 is read as
	/// int, 5 as uint and 8 as float; other codes add no channel. Returns false for a null path or
	/// any exception, otherwise the writer's result.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool CreateGALRILORLogFile(sbyte* filePath, global::GALRILORLogLoggingRate loggingRate, sbyte* logNotes, global::tag_GALRILORLogChannel** channels, uint channels_size)
	{
		global::tag_GALRILORLogChannel* channel;
		ushort valueCount;
		global::GALRILOR.Emerald4.STFLog stfLog;
		int i;
		int j;
		int k;
		string channelName;
		string units;
		uint channelIndex;
		try
		{
			// Only filePath is checked for null. A null logNotes becomes an empty string through
			// the sbyte* string constructor.
			if (filePath == null)
			{
				return false;
			}
			stfLog = new global::GALRILOR.Emerald4.STFLog();
			stfLog.Notes = new string(logNotes);
			// Only the low byte of loggingRate is kept before the cast to STFLoggingRates, so 3
			// maps to 3 and 0x103 also maps to 3. The same rate is applied to every channel.
			global::GALRILOR.Emerald4.STFLoggingRates stfLoggingRate = (global::GALRILOR.Emerald4.STFLoggingRates)(byte)loggingRate;
			channelIndex = 0u;
			while (channelIndex < channels_size)
			{
				// Entry i is the 4-byte word at channels + i*4; for channelIndex 2 that is byte
				// offset 8.
				channel = (global::tag_GALRILORLogChannel*)(*(int*)((int)(channelIndex * 4) + (nint)channels));
				channelName = new string((sbyte*)(*(int*)channel));
				units = new string((sbyte*)(*(int*)((byte*)channel + 4)));
				// The name is traced before the type is examined, so channels with an unsupported
				// type code still appear in the trace output.
				global::System.Diagnostics.Trace.WriteLine(channelName);
				// The count is a ushort, so one channel carries at most 65535 samples, and a count
				// of 0 produces an empty array.
				valueCount = *(ushort*)((byte*)channel + 12);
				int dataType = *(int*)((byte*)channel + 8);
				// The default label also handles code 8. Cases 4 and 5 are matched first, any
				// other code enters default, and there every code except 8 breaks out without
				// adding a channel. Code 7, for example, is dropped, and the loop moves on to the
				// next record.
				switch (dataType)
				{
				default:
					if (dataType != 8)
					{
						break;
					}
					float[] floatValues = new float[valueCount];
					// The data pointer at offset 16 is read as a 32-bit address. Samples lie 4
					// bytes apart, and the bits of each one are reinterpreted as a float.
					int* floatData = (int*)(*(int*)((byte*)channel + 16));
					k = 0;
					while (k < valueCount)
					{
						floatValues[k] = *(float*)(k * 4 + (nint)floatData);
						k++;
					}
					// Every supported type is added with STFScaleMode.KeepResolution, the shared
					// rate, and the name and units read above.
					stfLog.Channels.Add(global::GALRILOR.Emerald4.STFChannel.Create<float>(channelName, stfLoggingRate, units, floatValues, global::GALRILOR.Emerald4.STFScaleMode.KeepResolution));
					break;
				case 4:
				{
					int[] intValues = new int[valueCount];
					// Reads the same data pointer at offset 16, here as signed 32-bit integers,
					// one per 4 bytes.
					int* intData = (int*)(*(int*)((byte*)channel + 16));
					j = 0;
					while (j < valueCount)
					{
						intValues[j] = *(int*)(j * 4 + (nint)intData);
						j++;
					}
					stfLog.Channels.Add(global::GALRILOR.Emerald4.STFChannel.Create<int>(channelName, stfLoggingRate, units, intValues, global::GALRILOR.Emerald4.STFScaleMode.KeepResolution));
					break;
				}
				case 5:
				{
					uint[] uintValues = new uint[valueCount];
					// The uint path uses the same 4-byte stride but keeps values unsigned, so bit
					// patterns above 0x7FFFFFFF stay large positive numbers instead of turning
					// negative.
					int* uintData = (int*)(*(int*)((byte*)channel + 16));
					i = 0;
					while (i < valueCount)
					{
						uintValues[i] = *(uint*)(i * 4 + (nint)uintData);
						i++;
					}
					stfLog.Channels.Add(global::GALRILOR.Emerald4.STFChannel.Create<uint>(channelName, stfLoggingRate, units, uintValues, global::GALRILOR.Emerald4.STFScaleMode.KeepResolution));
					break;
				}
				}
				channelIndex++;
			}
			// The path string is built only after every channel has been read. A failure while
			// reading the records therefore ends in the catch below before any file is written.
			string filePathString = new string(filePath);
			// True only when STFWritter.WriteToFile reports success. Its bool is narrowed to a
			// byte and back to match the U1 return marshaling.
			return (byte)(global::GALRILOR.Emerald4.STFWritter.WriteToFile(stfLog, filePathString) ? 1 : 0) != 0;
		}
		catch (global::System.Exception e)
		{
			// Every exception, including one from WriteToFile, is traced with its full ToString
			// text and turned into false, so the native caller never receives a managed exception.
			global::System.Diagnostics.Trace.WriteLine(((object)e).ToString());
			return false;
		}
	}

	/// <summary>
	/// Frees the buffer held in the first word and zeroes it. A second call sees 0 and does
	/// nothing, so destroying twice does not free twice.
	/// </summary>
	internal unsafe static void ManagedStringWrapperDestroy(global::GALRILOR.Emerald4.ManagedStringWrapper* h)
	{
		uint buffer = (uint)(*(int*)h);
		if (buffer != 0)
		{
			delete((void*)buffer);
			*(int*)h = 0;
		}
	}

	/// <summary>
	/// Returns the raw stored pointer, which is null after ManagedStringWrapperDestroy has run.
	/// </summary>
	internal unsafe static sbyte* ManagedStringWrapperCStr(global::GALRILOR.Emerald4.ManagedStringWrapper* h)
	{
		return (sbyte*)(*(int*)h);
	}

	/// <summary>
	/// Stores rawHandle as given, with no check. 0 and all bits set are accepted and simply count
	/// as invalid in HandleIsValid.
	/// </summary>
	internal unsafe static global::emrld.Handle* HandleInit(global::emrld.Handle* handle, void* rawHandle)
	{
		*(int*)handle = (int)rawHandle;
		return handle;
	}

	/// <summary>
	/// Closes the stored handle unless it is 0 or all bits set, the two values this class treats as
	/// invalid. It then stores -1, so a repeated call closes nothing.
	/// </summary>
	internal unsafe static void tb(global::emrld.Handle* h)
	{
		uint rawHandle = (uint)(*(int*)h);
		int result;
		if (rawHandle != 0 && rawHandle != uint.MaxValue)
		{
			result = 1;
		}
		else
		{
			result = 0;
		}
		if ((byte)result != 0)
		{
			CloseHandle((void*)rawHandle);
		}
		*(int*)h = -1;
	}

	/// <summary>
	/// Has the same body as tb: it closes a valid handle and then marks the slot with -1.
	/// </summary>
	internal unsafe static void tc(global::emrld.Handle* h)
	{
		uint rawHandle = (uint)(*(int*)h);
		int result;
		if (rawHandle != 0 && rawHandle != uint.MaxValue)
		{
			result = 1;
		}
		else
		{
			result = 0;
		}
		if ((byte)result != 0)
		{
			CloseHandle((void*)rawHandle);
		}
		*(int*)h = -1;
	}

	/// <summary>
	/// Does nothing when newHandle equals the stored handle, so resetting to the current value
	/// never closes it. Otherwise it closes the old handle if valid and stores the new one. For
	/// example, stored 0x40 with new 0x48 closes 0x40 and keeps 0x48, while stored -1 with new 0x48
	/// closes nothing.
	/// </summary>
	internal unsafe static void HandleReset(global::emrld.Handle* handle, void* newHandle)
	{
		uint currentHandle = (uint)(*(int*)handle);
		if ((int)currentHandle != (nint)newHandle)
		{
			int result;
			if (currentHandle != 0 && currentHandle != uint.MaxValue)
			{
				result = 1;
			}
			else
			{
				result = 0;
			}
			if ((byte)result != 0)
			{
				CloseHandle((void*)currentHandle);
			}
			*(int*)handle = (int)newHandle;
		}
	}

	/// <summary>
	/// Returns the raw value, which may be 0 or -1. Call HandleIsValid first when the caller needs
	/// a usable handle.
	/// </summary>
	internal unsafe static void* HandleGet(global::emrld.Handle* h)
	{
		return (void*)(*(int*)h);
	}

	/// <summary>
	/// Valid means neither 0 nor uint.MaxValue, the same test that tb, tc and HandleReset apply
	/// before CloseHandle.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool HandleIsValid(global::emrld.Handle* h)
	{
		int result;
		uint rawHandle = (uint)(*(int*)h);
		if (rawHandle != 0 && rawHandle != uint.MaxValue)
		{
			result = 1;
		}
		else
		{
			result = 0;
		}
		return (byte)result != 0;
	}

	/// <summary>
	/// Placement overload: ignores the size and returns _Where, so it allocates nothing and the
	/// caller supplies the memory.
	/// </summary>
	internal unsafe static void* @new(uint __unnamed000, void* _Where)
	{
		return _Where;
	}

	internal unsafe static global::std._Iterator_base* IteratorBaseInit(global::std._Iterator_base* h)
	{
		*(int*)h = 0;
		return h;
	}

	/// <summary>
	/// Clears the 16-bit field at offset 0 and the 32-bit field at offset 4; bytes 2 and 3 are not
	/// written. Nodes lie 8 bytes apart, which is why the path-node vector helpers divide byte
	/// distances by 8.
	/// </summary>
	internal unsafe static global::EmeraldPathNode* EmeraldPathNodeInit(global::EmeraldPathNode* h)
	{
		*(short*)h = 0;
		*(int*)((byte*)h + 4) = 0;
		return h;
	}

	internal unsafe static void tj(global::EmeraldPath* h)
	{
		abe((global::std.bw*)h);
	}

	/// <summary>
	/// Empty body; s is not read.
	/// </summary>
	internal unsafe static void tp(sbyte* s)
	{
	}

	/// <summary>
	/// Frees the library whose handle is in the first word when it is nonzero, and leaves the field
	/// as it was. DllWrapperPrivateDeletingDtor performs the same step before optionally freeing
	/// the object.
	/// </summary>
	internal unsafe static void DllWrapperPrivateDtor(global::emrld.DllWrapperPrivate* h)
	{
		uint hModule = (uint)(*(int*)h);
		if (hModule != 0)
		{
			FreeLibrary((global::HINSTANCE__*)hModule);
		}
	}

	internal unsafe static void tt(global::emrld.DllWrapper* h)
	{
		abw((global::emrld.fq*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool xv(global::emrld.Session* h, ushort type, ushort value_id, sbyte* s)
	{
		return xr(h, type, value_id, s);
	}

	/// <summary>
	/// This and the following Session methods through aag share one pattern. The DllWrapper
	/// embedded 4 bytes into the session goes first and the 32-bit value at offset 0 goes last,
	/// with the method's own arguments in between. The result is returned unchanged.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool zn(global::emrld.Session* h, int index, ushort rid)
	{
		return vr((global::emrld.DllWrapper*)((byte*)h + 4), index, rid, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool zo(global::emrld.Session* h, int index, global::std.ax* @as)
	{
		return vs((global::emrld.DllWrapper*)((byte*)h + 4), index, @as, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool zp(global::emrld.Session* h, int index)
	{
		return vt((global::emrld.DllWrapper*)((byte*)h + 4), index, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool zq(global::emrld.Session* h, int index, global::std.ax* @as)
	{
		return vu((global::emrld.DllWrapper*)((byte*)h + 4), index, @as, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool zr(global::emrld.Session* h, ushort tid, ushort type, sbyte* @as)
	{
		return vv((global::emrld.DllWrapper*)((byte*)h + 4), tid, type, @as, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool zs(global::emrld.Session* h, ushort tid, int index)
	{
		return vw((global::emrld.DllWrapper*)((byte*)h + 4), tid, index, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool zt(global::emrld.Session* h, ushort tid, ushort index)
	{
		return vx((global::emrld.DllWrapper*)((byte*)h + 4), tid, index, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool zy(global::emrld.Session* h, ushort tid, ushort* count)
	{
		return wb((global::emrld.DllWrapper*)((byte*)h + 4), tid, count, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool zz(global::emrld.Session* h, ushort tid, ushort type, int index, global::std.ax* @as)
	{
		return wc((global::emrld.DllWrapper*)((byte*)h + 4), tid, type, index, @as, *(int*)h);
	}

	/// <summary>
	/// This overload of zz takes only a value id and forwards to the matching wc overload, so the
	/// argument count decides which target runs.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool zz(global::emrld.Session* h, ushort vid, global::std.ax* @as)
	{
		return wc((global::emrld.DllWrapper*)((byte*)h + 4), vid, @as, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool aaa(global::emrld.Session* h, ushort tid, ushort tindex, ushort vid, ushort vindex, ushort* value)
	{
		return wd((global::emrld.DllWrapper*)((byte*)h + 4), tid, tindex, vid, vindex, value, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool aab(global::emrld.Session* h, ushort tid, ushort tindex, ushort vid, ushort vindex, double* value)
	{
		return we((global::emrld.DllWrapper*)((byte*)h + 4), tid, tindex, vid, vindex, value, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool aad(global::emrld.Session* h, sbyte* @as)
	{
		return wg((global::emrld.DllWrapper*)((byte*)h + 4), @as, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool aae(global::emrld.Session* h, sbyte* @as)
	{
		return wh((global::emrld.DllWrapper*)((byte*)h + 4), @as, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool aaf(global::emrld.Session* h, ushort tid, ushort index, global::std.ax* @as)
	{
		return wi((global::emrld.DllWrapper*)((byte*)h + 4), tid, index, @as, *(int*)h);
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool aag(global::emrld.Session* h, ushort* tid, ushort index)
	{
		return wj((global::emrld.DllWrapper*)((byte*)h + 4), tid, index, *(int*)h);
	}

	internal unsafe static void aaw(global::emrld.Session* h, global::emrld.Session* dst)
	{
		aat(h, dst);
		aav(h, dst);
	}

	/// <summary>
	/// Sets up a pointer plus a shared count: offset 0 holds p and offset 4 holds a pointer to a
	/// 4-byte count. For a non-null p, the count is allocated and ends at 1, stored as 0 and then
	/// incremented. For a null p, nothing is allocated and offset 4 stays 0.
	/// </summary>
	internal unsafe static global::emrld.fq* RefCountedPtrInit(global::emrld.fq* h, global::emrld.DllWrapperPrivate* p)
	{
		*(int*)h = (int)p;
		*(int*)((byte*)h + 4) = 0;
		if (p != null)
		{
			// With one argument this call resolves to the extern allocator, not to the placement
			// @new, which takes two.
			void* ptr = @new(4u);
			*(int*)((byte*)h + 4) = (int)ptr;
			*(int*)ptr = 0;
			*(int*)ptr = *(int*)ptr + 1;
		}
		return h;
	}

	internal unsafe static void aay(global::emrld.fq* h)
	{
		abw(h);
	}

	/// <summary>
	/// aba and akj both return the object pointer at offset 0 without touching the count.
	/// </summary>
	internal unsafe static global::emrld.DllWrapperPrivate* aba(global::emrld.fq* h)
	{
		return (global::emrld.DllWrapperPrivate*)(*(int*)h);
	}

	internal unsafe static global::emrld.DllWrapperPrivate* akj(global::emrld.fq* h)
	{
		return (global::emrld.DllWrapperPrivate*)(*(int*)h);
	}

	/// <summary>
	/// Path-node vector layout used from here on: offset 4 is the first element, 8 the end of the
	/// used elements and 12 the end of storage. The returned iterator stores the container at
	/// offset 0 and the element pointer at 4. If first lies past the used end, the failure is
	/// reported but the iterator is still filled in.
	/// </summary>
	internal unsafe static global::std.ai* PathNodeVectorBegin(global::std.bw* h, global::std.ai* p)
	{
		global::EmeraldPathNode* ptr = (global::EmeraldPathNode*)(*(int*)((byte*)h + 4));
		*(int*)p = 0;
		if ((nuint)(nint)ptr > (uint)(*(int*)((byte*)h + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)p = (int)h;
		*(int*)((byte*)p + 4) = (int)ptr;
		return p;
	}

	/// <summary>
	/// Hands the whole storage back through akc with its byte length, end of storage minus first;
	/// first 0x1000 with storage end 0x1040 passes 64. The three pointers are then zeroed, so the
	/// vector reads as empty. An empty vector, with first at 0, skips the call but is still zeroed.
	/// </summary>
	internal unsafe static void abg(global::std.fr* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		if (num != 0)
		{
			akc((global::std.bx*)h, (sbyte*)num, (uint)(*(int*)((byte*)h + 12)) - num);
		}
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
	}

	internal unsafe static void abh(global::std.fr* h, uint _Newsize)
	{
		abh(h, _Newsize, 0);
	}

	/// <summary>
	/// A null first pointer, or a position at or beyond the size, is reported as invalid. With 10
	/// elements, position 9 passes and 10 is reported. The address first + _Pos is returned even
	/// after a report.
	/// </summary>
	internal unsafe static sbyte* SByteVectorAt(global::std.fr* h, uint _Pos)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2 = *(int*)((byte*)h + 8) - (int)num;
		if (num == 0 || _Pos >= (uint)num2)
		{
			_invalid_parameter_noinfo();
		}
		return (sbyte*)((int)_Pos + *(int*)((byte*)h + 4));
	}

	/// <summary>
	/// Only offsets 4, 8 and 12 are cleared; the word at offset 0 is left as it was.
	/// </summary>
	internal unsafe static global::std.fs* UShortVectorInit(global::std.fs* h)
	{
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
		return h;
	}

	/// <summary>
	/// Frees the element storage with delete rather than through an allocator call, then zeroes the
	/// three pointers. A null first skips only the delete.
	/// </summary>
	internal unsafe static void abl(global::std.fs* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		if (num != 0)
		{
			delete((void*)num);
		}
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
	}

	internal unsafe static void abm(global::std.fs* h, uint _Newsize)
	{
		abm(h, _Newsize, 0);
	}

	/// <summary>
	/// The size is the byte distance divided by 2. With first 0x2000 and used end 0x2010 there are
	/// 8 elements, so position 8 is reported, while position 3 returns 0x2006.
	/// </summary>
	internal unsafe static ushort* UShortVectorAt(global::std.fs* h, uint _Pos)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2 = (*(int*)((byte*)h + 8) - (int)num) >> 1;
		if (num == 0 || _Pos >= (uint)num2)
		{
			_invalid_parameter_noinfo();
		}
		return (ushort*)((int)(_Pos * 2) + *(int*)((byte*)h + 4));
	}

	internal unsafe static global::std.ft* ByteVectorInit(global::std.ft* h)
	{
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
		return h;
	}

	internal unsafe static void abp(global::std.ft* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		if (num != 0)
		{
			delete((void*)num);
		}
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
	}

	internal unsafe static void abq(global::std.ft* h, uint _Newsize)
	{
		abq(h, _Newsize, 0);
	}

	/// <summary>
	/// A null first pointer means size 0 without reading the other fields. Otherwise the size is
	/// the used end minus first, one byte per element.
	/// </summary>
	internal unsafe static uint ByteVectorSize(global::std.ft* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2;
		if (num == 0)
		{
			num2 = 0;
		}
		else
		{
			num2 = *(int*)((byte*)h + 8) - (int)num;
		}
		return (uint)num2;
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool ByteVectorEmpty(global::std.ft* h)
	{
		int result;
		uint num = (uint)(*(int*)((byte*)h + 4));
		if (num == 0 || *(int*)((byte*)h + 8) - (int)num == 0)
		{
			result = 1;
		}
		else
		{
			result = 0;
		}
		return (byte)result != 0;
	}

	/// <summary>
	/// Applies the same bounds rule as SByteVectorAt to unsigned bytes: the position must be below
	/// the used end minus first.
	/// </summary>
	internal unsafe static byte* ByteVectorAt(global::std.ft* h, uint _Pos)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2 = *(int*)((byte*)h + 8) - (int)num;
		if (num == 0 || _Pos >= (uint)num2)
		{
			_invalid_parameter_noinfo();
		}
		return (byte*)((int)_Pos + *(int*)((byte*)h + 4));
	}

	/// <summary>
	/// Returns the pointer to the shared count, which is null when RefCountedPtrInit received a
	/// null object.
	/// </summary>
	internal unsafe static int* RefCountedPtrGetCount(global::emrld.fq* h)
	{
		return (int*)(*(int*)((byte*)h + 4));
	}

	/// <summary>
	/// Capacity in 8-byte nodes is the storage end minus first, shifted right by 3. Storage from
	/// 0x3000 to 0x3040 gives 8.
	/// </summary>
	internal unsafe static uint PathNodeVectorCapacity(global::std.bw* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2;
		if (num == 0)
		{
			num2 = 0;
		}
		else
		{
			num2 = (*(int*)((byte*)h + 12) - (int)num) >> 3;
		}
		return (uint)num2;
	}

	/// <summary>
	/// Mirrors PathNodeVectorBegin but points at the used end. The check reports a vector whose
	/// first lies beyond its used end.
	/// </summary>
	internal unsafe static global::std.ai* PathNodeVectorEnd(global::std.bw* h, global::std.ai* p)
	{
		global::EmeraldPathNode* ptr = (global::EmeraldPathNode*)(*(int*)((byte*)h + 8));
		*(int*)p = 0;
		if ((uint)(*(int*)((byte*)h + 4)) > (nuint)(nint)ptr)
		{
			_invalid_parameter_noinfo();
		}
		*(int*)p = (int)h;
		*(int*)((byte*)p + 4) = (int)ptr;
		return p;
	}

	/// <summary>
	/// Counts used nodes rather than capacity: with first 0x3000 and used end 0x3018, the size is
	/// 24 bytes / 8 = 3.
	/// </summary>
	internal unsafe static uint PathNodeVectorSize(global::std.bw* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2;
		if (num == 0)
		{
			num2 = 0;
		}
		else
		{
			num2 = (*(int*)((byte*)h + 8) - (int)num) >> 3;
		}
		return (uint)num2;
	}

	/// <summary>
	/// Builds a checked iterator for an element pointer. The container must be non-null, and the
	/// pointer must lie from first up to and including the used end, so the end position itself is
	/// accepted. For a 3-node vector at 0x3000, 0x3018 passes and 0x3020 is reported.
	/// </summary>
	internal unsafe static global::std.ai* acd(global::std.ai* h, global::EmeraldPathNode* _Ptr, global::std._Container_base* _Pvector)
	{
		*(int*)h = 0;
		if (_Pvector == null || (uint)(*(int*)((byte*)_Pvector + 4)) > (nuint)(nint)_Ptr || (nuint)(nint)_Ptr > (uint)(*(int*)((byte*)_Pvector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)h = (int)_Pvector;
		*(int*)((byte*)h + 4) = (int)_Ptr;
		return h;
	}

	/// <summary>
	/// Returns the distance in nodes between two iterators of the same container, after reporting a
	/// null or mismatched container. Pointers 0x3018 and 0x3008 are 16 bytes apart, giving 2;
	/// swapping them gives -2.
	/// </summary>
	internal unsafe static int acf(global::std.ai* h, global::std.aq* _Right)
	{
		uint num = (uint)(*(int*)h);
		if (num == 0 || (int)num != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return (*(int*)((byte*)h + 4) - *(int*)((byte*)_Right + 4)) >> 3;
	}

	/// <summary>
	/// Byte-vector version of the end-iterator check: it reports a first beyond the used end and
	/// still returns an iterator at the used end.
	/// </summary>
	internal unsafe static global::std.fl* SByteVectorEnd(global::std.fr* h, global::std.fl* p)
	{
		sbyte* ptr = (sbyte*)(*(int*)((byte*)h + 8));
		*(int*)p = 0;
		if ((uint)(*(int*)((byte*)h + 4)) > (nuint)(nint)ptr)
		{
			_invalid_parameter_noinfo();
		}
		*(int*)p = (int)h;
		*(int*)((byte*)p + 4) = (int)ptr;
		return p;
	}

	/// <summary>
	/// Each element is one byte, so the size is the used end minus first, or 0 when there is no
	/// storage.
	/// </summary>
	internal unsafe static uint SByteVectorSize(global::std.fr* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2;
		if (num == 0)
		{
			num2 = 0;
		}
		else
		{
			num2 = (*(int*)((byte*)h + 8) - (int)num);
		}
		return (uint)num2;
	}

	/// <summary>
	/// Clears all three pointers before anything else, so a zero capacity leaves an empty vector
	/// and returns false. After allocation, first and the used end both point at the block and the
	/// storage end is block + capacity, giving size 0 and capacity _Capacity. For example, 16 bytes
	/// at 0x5000 end the storage at 0x5010.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool SByteVectorAllocate(global::std.fr* h, uint _Capacity)
	{
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
		if (_Capacity == 0)
		{
			return false;
		}
		// adm is called when the request exceeds the limit from ake. The allocation below still
		// runs if adm returns.
		if (ake((global::std.bx*)h) < _Capacity)
		{
			adm();
		}
		sbyte* ptr = akd((global::std.bx*)h, _Capacity);
		*(int*)((byte*)h + 4) = (int)ptr;
		*(int*)((byte*)h + 8) = (int)ptr;
		*(int*)((byte*)h + 12) = (int)((byte*)ptr + _Capacity);
		return true;
	}

	/// <summary>
	/// Repeats the release sequence of abg: akc receives the full storage length, then every
	/// pointer is zeroed.
	/// </summary>
	internal unsafe static void acj(global::std.fr* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		if (num != 0)
		{
			akc((global::std.bx*)h, (sbyte*)num, (uint)(*(int*)((byte*)h + 12)) - num);
		}
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
	}

	internal unsafe static global::std.fy* ack(global::std.fy* h, global::std.bx* _Al)
	{
		ajt((global::std.bx*)h, _Al);
		return h;
	}

	/// <summary>
	/// The used element count for 2-byte values is the used end minus first, shifted right by 1.
	/// </summary>
	internal unsafe static uint UShortVectorSize(global::std.fs* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2;
		if (num == 0)
		{
			num2 = 0;
		}
		else
		{
			num2 = (*(int*)((byte*)h + 8) - (int)num) >> 1;
		}
		return (uint)num2;
	}

	/// <summary>
	/// The element limit 2147483647 keeps the byte size, count times 2, at most 0xFFFFFFFE, which
	/// still fits in 32 bits. On success the size is 0 and storage ends at block + 2 * capacity; 5
	/// elements at 0x6000 end at 0x600A.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool UShortVectorAllocate(global::std.fs* h, uint _Capacity)
	{
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
		if (_Capacity == 0)
		{
			return false;
		}
		// adt is called when the request exceeds that limit. The allocation below still runs if
		// adt returns.
		if (2147483647 < _Capacity)
		{
			adt();
		}
		ushort* ptr = adv((global::std.fu*)h, _Capacity);
		*(int*)((byte*)h + 4) = (int)ptr;
		*(int*)((byte*)h + 8) = (int)ptr;
		*(int*)((byte*)h + 12) = (int)((int)(_Capacity * 2) + (nint)ptr);
		return true;
	}

	/// <summary>
	/// Repeats abl: deletes the storage if present and zeroes the three pointers.
	/// </summary>
	internal unsafe static void acn(global::std.fs* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		if (num != 0)
		{
			delete((void*)num);
		}
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
	}

	/// <summary>
	/// aco, acp and the two-argument acp return h unchanged; their allocator arguments are not
	/// read.
	/// </summary>
	internal unsafe static global::std.fz* aco(global::std.fz* h, global::std.fu* _Al)
	{
		return h;
	}

	internal unsafe static global::std.fu* acp(global::std.fu* h)
	{
		return h;
	}

	[global::System.Runtime.CompilerServices.SpecialNameAttribute]
	internal unsafe static global::std.fu* acp(global::std.fu* h, global::std.fu* p)
	{
		return h;
	}

	/// <summary>
	/// Byte counterpart of SByteVectorAllocate, taking memory from aee instead of akd. A zero
	/// capacity still returns false with all pointers cleared.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool ByteVectorAllocate(global::std.ft* h, uint _Capacity)
	{
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
		if (_Capacity == 0)
		{
			return false;
		}
		if (uint.MaxValue < _Capacity)
		{
			aec();
		}
		byte* ptr = aee((global::std.fw*)h, _Capacity);
		*(int*)((byte*)h + 4) = (int)ptr;
		*(int*)((byte*)h + 8) = (int)ptr;
		*(int*)((byte*)h + 12) = (int)((byte*)ptr + _Capacity);
		return true;
	}

	/// <summary>
	/// Repeats abp's delete-then-zero sequence.
	/// </summary>
	internal unsafe static void acr(global::std.ft* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		if (num != 0)
		{
			delete((void*)num);
		}
		*(int*)((byte*)h + 4) = 0;
		*(int*)((byte*)h + 8) = 0;
		*(int*)((byte*)h + 12) = 0;
	}

	/// <summary>
	/// acs and both act overloads likewise return h without using their other argument.
	/// </summary>
	internal unsafe static global::std.ga* acs(global::std.ga* h, global::std.fw* _Al)
	{
		return h;
	}

	internal unsafe static global::std.fw* act(global::std.fw* h)
	{
		return h;
	}

	[global::System.Runtime.CompilerServices.SpecialNameAttribute]
	internal unsafe static global::std.fw* act(global::std.fw* h, global::std.fw* p)
	{
		return h;
	}

	/// <summary>
	/// Frees the library when the handle is nonzero, then frees the object itself only if bit 0 of
	/// flags is set: flags 1 frees it, and flags 0 leaves the memory to the caller. The same
	/// pointer h is returned in both cases.
	/// </summary>
	internal unsafe static void* DllWrapperPrivateDeletingDtor(global::emrld.DllWrapperPrivate* h, uint flags)
	{
		uint hModule = (uint)(*(int*)h);
		if (hModule != 0)
		{
			FreeLibrary((global::HINSTANCE__*)hModule);
		}
		if ((flags & 1) != 0)
		{
			delete(h);
		}
		return h;
	}

	/// <summary>
	/// Maximum node count: 536870911 is 2^29 - 1. 2^29 nodes of 8 bytes would need 2^32 bytes, one
	/// more than a 32-bit size can express.
	/// </summary>
	internal unsafe static uint acx(global::std.bw* h)
	{
		return 536870911u;
	}

	/// <summary>
	/// No work is done for the node range; first and last are not read.
	/// </summary>
	internal unsafe static void acy(global::std.bw* h, global::EmeraldPathNode* _First, global::EmeraldPathNode* _Last)
	{
	}

	/// <summary>
	/// Frees the node storage; the element count argument is ignored.
	/// </summary>
	internal unsafe static void ada(global::std.ch* h, global::EmeraldPathNode* _Ptr, uint __unnamed001)
	{
		delete(_Ptr);
	}

	/// <summary>
	/// Performs the same checked construction as acd, for the std.aq iterator type that adf, adg
	/// and aeo compare.
	/// </summary>
	internal unsafe static global::std.aq* ade(global::std.aq* h, global::EmeraldPathNode* _Ptr, global::std._Container_base* _Pvector)
	{
		*(int*)h = 0;
		if (_Pvector == null || (uint)(*(int*)((byte*)_Pvector + 4)) > (nuint)(nint)_Ptr || (nuint)(nint)_Ptr > (uint)(*(int*)((byte*)_Pvector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)h = (int)_Pvector;
		*(int*)((byte*)h + 4) = (int)_Ptr;
		return h;
	}

	internal unsafe static int adf(global::std.aq* h, global::std.aq* _Right)
	{
		uint num = (uint)(*(int*)h);
		if (num == 0 || (int)num != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return (*(int*)((byte*)h + 4) - *(int*)((byte*)_Right + 4)) >> 3;
	}

	/// <summary>
	/// Not-equal test: after the same-container check, it returns true when the element pointers
	/// differ. aeo below is the matching equality test.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool adg(global::std.aq* h, global::std.aq* _Right)
	{
		uint num = (uint)(*(int*)h);
		if (num == 0 || (int)num != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		int result;
		if (*(int*)((byte*)h + 4) == *(int*)((byte*)_Right + 4))
		{
			result = 1;
		}
		else
		{
			result = 0;
		}
		int result2;
		if ((byte)result == 0)
		{
			result2 = 1;
		}
		else
		{
			result2 = 0;
		}
		return (byte)result2 != 0;
	}

	internal unsafe static global::std.fl* SByteVectorBegin(global::std.fr* h, global::std.fl* p)
	{
		sbyte* ptr = (sbyte*)(*(int*)((byte*)h + 4));
		*(int*)p = 0;
		if ((nuint)(nint)ptr > (uint)(*(int*)((byte*)h + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)p = (int)h;
		*(int*)((byte*)p + 4) = (int)ptr;
		return p;
	}

	/// <summary>
	/// Forwards to ake, so it reports the same maximum size that SByteVectorAllocate checks
	/// against.
	/// </summary>
	internal unsafe static uint adi(global::std.fr* h)
	{
		return ake((global::std.bx*)h);
	}

	/// <summary>
	/// Empty range destruction for signed bytes; adr and aea below are the same for 2-byte and
	/// unsigned byte ranges.
	/// </summary>
	internal unsafe static void adk(global::std.fr* h, sbyte* _First, sbyte* _Last)
	{
	}

	/// <summary>
	/// 2-byte version of the begin iterator: the container pointer is h and the element pointer is
	/// the first element.
	/// </summary>
	internal unsafe static global::std.fm* UShortVectorBegin(global::std.fs* h, global::std.fm* p)
	{
		ushort* ptr = (ushort*)(*(int*)((byte*)h + 4));
		*(int*)p = 0;
		if ((nuint)(nint)ptr > (uint)(*(int*)((byte*)h + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)p = (int)h;
		*(int*)((byte*)p + 4) = (int)ptr;
		return p;
	}

	internal unsafe static global::std.fm* UShortVectorEnd(global::std.fs* h, global::std.fm* p)
	{
		ushort* ptr = (ushort*)(*(int*)((byte*)h + 8));
		*(int*)p = 0;
		if ((uint)(*(int*)((byte*)h + 4)) > (nuint)(nint)ptr)
		{
			_invalid_parameter_noinfo();
		}
		*(int*)p = (int)h;
		*(int*)((byte*)p + 4) = (int)ptr;
		return p;
	}

	/// <summary>
	/// Maximum 2-byte element count, 2147483647, the same limit that UShortVectorAllocate enforces.
	/// </summary>
	internal unsafe static uint adp(global::std.fs* h)
	{
		return 2147483647u;
	}

	internal unsafe static void adr(global::std.fs* h, ushort* _First, ushort* _Last)
	{
	}

	/// <summary>
	/// Frees 2-byte element storage directly; the count is not used.
	/// </summary>
	internal unsafe static void adu(global::std.fu* h, ushort* _Ptr, uint __unnamed001)
	{
		delete(_Ptr);
	}

	/// <summary>
	/// Byte iterator at the first element, with the same first-not-past-used-end check as the other
	/// vectors.
	/// </summary>
	internal unsafe static global::std.fn* ByteVectorBegin(global::std.ft* h, global::std.fn* p)
	{
		byte* ptr = (byte*)(*(int*)((byte*)h + 4));
		*(int*)p = 0;
		if ((nuint)(nint)ptr > (uint)(*(int*)((byte*)h + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)p = (int)h;
		*(int*)((byte*)p + 4) = (int)ptr;
		return p;
	}

	internal unsafe static global::std.fn* ByteVectorEnd(global::std.ft* h, global::std.fn* p)
	{
		byte* ptr = (byte*)(*(int*)((byte*)h + 8));
		*(int*)p = 0;
		if ((uint)(*(int*)((byte*)h + 4)) > (nuint)(nint)ptr)
		{
			_invalid_parameter_noinfo();
		}
		*(int*)p = (int)h;
		*(int*)((byte*)p + 4) = (int)ptr;
		return p;
	}

	/// <summary>
	/// Byte vectors report the whole 32-bit range, uint.MaxValue, as their maximum size.
	/// </summary>
	internal unsafe static uint ady(global::std.ft* h)
	{
		return uint.MaxValue;
	}

	internal unsafe static void aea(global::std.ft* h, byte* _First, byte* _Last)
	{
	}

	internal unsafe static void aed(global::std.fw* h, byte* _Ptr, uint __unnamed001)
	{
		delete(_Ptr);
	}

	/// <summary>
	/// Checked iterator over signed bytes, with the same rule as acd: the pointer may equal the
	/// used end but not pass it.
	/// </summary>
	internal unsafe static global::std.fl* aef(global::std.fl* h, sbyte* _Ptr, global::std._Container_base* _Pvector)
	{
		*(int*)h = 0;
		if (_Pvector == null || (uint)(*(int*)((byte*)_Pvector + 4)) > (nuint)(nint)_Ptr || (nuint)(nint)_Ptr > (uint)(*(int*)((byte*)_Pvector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)h = (int)_Pvector;
		*(int*)((byte*)h + 4) = (int)_Ptr;
		return h;
	}

	/// <summary>
	/// Zeroes the first word and returns h; afg, afp and afq below do the same for their types.
	/// </summary>
	internal unsafe static global::std.cj* ael(global::std.cj* h)
	{
		*(int*)h = 0;
		return h;
	}

	/// <summary>
	/// Gives the same 536870911 node limit as acx, for the std.ch type.
	/// </summary>
	internal unsafe static uint galrilor(global::std.ch* h)
	{
		return 536870911u;
	}

	/// <summary>
	/// Equality of two std.aq iterators: the container check runs first, then a plain pointer
	/// comparison.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool aeo(global::std.aq* h, global::std.aq* _Right)
	{
		uint num = (uint)(*(int*)h);
		if (num == 0 || (int)num != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		int result;
		if (*(int*)((byte*)h + 4) == *(int*)((byte*)_Right + 4))
		{
			result = 1;
		}
		else
		{
			result = 0;
		}
		return (byte)result != 0;
	}

	/// <summary>
	/// Capacity in bytes is the storage end minus first, regardless of how many bytes are in use.
	/// </summary>
	internal unsafe static uint SByteVectorCapacity(global::std.fr* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2;
		if (num == 0)
		{
			num2 = 0;
		}
		else
		{
			num2 = *(int*)((byte*)h + 12) - (int)num;
		}
		return (uint)num2;
	}

	/// <summary>
	/// Writes _Count copies of *_Val starting at _Ptr and returns the address just past them. Count
	/// 3 writes 3 bytes and returns _Ptr + 3; count 0 writes nothing and returns _Ptr.
	/// </summary>
	internal unsafe static sbyte* aeq(global::std.fr* h, sbyte* _Ptr, uint _Count, sbyte* _Val)
	{
		sbyte* ptr;
		uint num = _Count;
		ptr = _Ptr;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (sbyte*)((byte*)ptr + 1);
			}
			while (num > 0);
		}
		return (int)_Count + _Ptr;
	}

	/// <summary>
	/// 2-byte capacity is the storage end minus first, halved; 20 bytes of storage give 10.
	/// </summary>
	internal unsafe static uint UShortVectorCapacity(global::std.fs* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2;
		if (num == 0)
		{
			num2 = 0;
		}
		else
		{
			num2 = (*(int*)((byte*)h + 12) - (int)num) >> 1;
		}
		return (uint)num2;
	}

	/// <summary>
	/// Same fill loop for 2-byte values. The return value advances 2 bytes per element, so count 4
	/// from 0x7000 returns 0x7008.
	/// </summary>
	internal unsafe static ushort* aes(global::std.fs* h, ushort* _Ptr, uint _Count, ushort* _Val)
	{
		ushort* ptr;
		uint num = _Count;
		ptr = _Ptr;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (ushort*)((byte*)ptr + 2);
			}
			while (num > 0);
		}
		return (ushort*)((int)(_Count * 2) + (nint)_Ptr);
	}

	/// <summary>
	/// Allocator-side limit for 2-byte elements, matching the check in UShortVectorAllocate.
	/// </summary>
	internal unsafe static uint aet(global::std.fu* h)
	{
		return 2147483647u;
	}

	/// <summary>
	/// Byte capacity is the storage end minus first, or 0 when nothing is allocated.
	/// </summary>
	internal unsafe static uint ByteVectorCapacity(global::std.ft* h)
	{
		uint num = (uint)(*(int*)((byte*)h + 4));
		int num2;
		if (num == 0)
		{
			num2 = 0;
		}
		else
		{
			num2 = *(int*)((byte*)h + 12) - (int)num;
		}
		return (uint)num2;
	}

	/// <summary>
	/// Byte fill with the same effect as aeq, typed for unsigned bytes.
	/// </summary>
	internal unsafe static byte* aev(global::std.ft* h, byte* _Ptr, uint _Count, byte* _Val)
	{
		byte* ptr;
		uint num = _Count;
		ptr = _Ptr;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (byte*)((byte*)ptr + 1);
			}
			while (num > 0);
		}
		return (int)_Count + _Ptr;
	}

	internal unsafe static uint aew(global::std.fw* h)
	{
		return uint.MaxValue;
	}

	/// <summary>
	/// Checked iterator of type std.gb; aez and afi compare two of these.
	/// </summary>
	internal unsafe static global::std.gb* aey(global::std.gb* h, sbyte* _Ptr, global::std._Container_base* _Pvector)
	{
		*(int*)h = 0;
		if (_Pvector == null || (uint)(*(int*)((byte*)_Pvector + 4)) > (nuint)(nint)_Ptr || (nuint)(nint)_Ptr > (uint)(*(int*)((byte*)_Pvector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)h = (int)_Pvector;
		*(int*)((byte*)h + 4) = (int)_Ptr;
		return h;
	}

	/// <summary>
	/// Not-equal test for std.gb after the container check; afc and aff repeat it for std.gc and
	/// std.gd.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool aez(global::std.gb* h, global::std.gb* _Right)
	{
		uint num = (uint)(*(int*)h);
		if (num == 0 || (int)num != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		int result;
		if (*(int*)((byte*)h + 4) == *(int*)((byte*)_Right + 4))
		{
			result = 1;
		}
		else
		{
			result = 0;
		}
		int result2;
		if ((byte)result == 0)
		{
			result2 = 1;
		}
		else
		{
			result2 = 0;
		}
		return (byte)result2 != 0;
	}

	/// <summary>
	/// Checked 2-byte iterator. The range test compares raw addresses, so the pointer must fall
	/// between first and the used end.
	/// </summary>
	internal unsafe static global::std.fm* afa(global::std.fm* h, ushort* _Ptr, global::std._Container_base* _Pvector)
	{
		*(int*)h = 0;
		if (_Pvector == null || (uint)(*(int*)((byte*)_Pvector + 4)) > (nuint)(nint)_Ptr || (nuint)(nint)_Ptr > (uint)(*(int*)((byte*)_Pvector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)h = (int)_Pvector;
		*(int*)((byte*)h + 4) = (int)_Ptr;
		return h;
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool afc(global::std.gc* h, global::std.gc* _Right)
	{
		uint num = (uint)(*(int*)h);
		if (num == 0 || (int)num != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		int result;
		if (*(int*)((byte*)h + 4) == *(int*)((byte*)_Right + 4))
		{
			result = 1;
		}
		else
		{
			result = 0;
		}
		int result2;
		if ((byte)result == 0)
		{
			result2 = 1;
		}
		else
		{
			result2 = 0;
		}
		return (byte)result2 != 0;
	}

	/// <summary>
	/// Checked byte iterator of type std.fn; the end position is accepted.
	/// </summary>
	internal unsafe static global::std.fn* afd(global::std.fn* h, byte* _Ptr, global::std._Container_base* _Pvector)
	{
		*(int*)h = 0;
		if (_Pvector == null || (uint)(*(int*)((byte*)_Pvector + 4)) > (nuint)(nint)_Ptr || (nuint)(nint)_Ptr > (uint)(*(int*)((byte*)_Pvector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)h = (int)_Pvector;
		*(int*)((byte*)h + 4) = (int)_Ptr;
		return h;
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool aff(global::std.gd* h, global::std.gd* _Right)
	{
		uint num = (uint)(*(int*)h);
		if (num == 0 || (int)num != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		int result;
		if (*(int*)((byte*)h + 4) == *(int*)((byte*)_Right + 4))
		{
			result = 1;
		}
		else
		{
			result = 0;
		}
		int result2;
		if ((byte)result == 0)
		{
			result2 = 1;
		}
		else
		{
			result2 = 0;
		}
		return (byte)result2 != 0;
	}

	internal unsafe static global::std.gf* afg(global::std.gf* h)
	{
		*(int*)h = 0;
		return h;
	}

	/// <summary>
	/// Equality test for std.gb; afl and afo repeat it for std.gc and std.gd.
	/// </summary>
	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool afi(global::std.gb* h, global::std.gb* _Right)
	{
		uint num = (uint)(*(int*)h);
		if (num == 0 || (int)num != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return (byte)((*(int*)((byte*)h + 4) == *(int*)((byte*)_Right + 4)) ? 1 : 0) != 0;
	}

	internal unsafe static global::std.gc* afj(global::std.gc* h, ushort* _Ptr, global::std._Container_base* _Pvector)
	{
		*(int*)h = 0;
		if (_Pvector == null || (uint)(*(int*)((byte*)_Pvector + 4)) > (nuint)(nint)_Ptr || (nuint)(nint)_Ptr > (uint)(*(int*)((byte*)_Pvector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)h = (int)_Pvector;
		*(int*)((byte*)h + 4) = (int)_Ptr;
		return h;
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool afl(global::std.gc* h, global::std.gc* _Right)
	{
		uint num = (uint)(*(int*)h);
		if (num == 0 || (int)num != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return (byte)((*(int*)((byte*)h + 4) == *(int*)((byte*)_Right + 4)) ? 1 : 0) != 0;
	}

	internal unsafe static global::std.gd* afm(global::std.gd* h, byte* _Ptr, global::std._Container_base* _Pvector)
	{
		*(int*)h = 0;
		if (_Pvector == null || (uint)(*(int*)((byte*)_Pvector + 4)) > (nuint)(nint)_Ptr || (nuint)(nint)_Ptr > (uint)(*(int*)((byte*)_Pvector + 8)))
		{
			_invalid_parameter_noinfo();
		}
		*(int*)h = (int)_Pvector;
		*(int*)((byte*)h + 4) = (int)_Ptr;
		return h;
	}

	[return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.U1)]
	internal unsafe static bool afo(global::std.gd* h, global::std.gd* _Right)
	{
		uint num = (uint)(*(int*)h);
		if (num == 0 || (int)num != *(int*)_Right)
		{
			_invalid_parameter_noinfo();
		}
		return (byte)((*(int*)((byte*)h + 4) == *(int*)((byte*)_Right + 4)) ? 1 : 0) != 0;
	}

	internal unsafe static global::std.gg* afp(global::std.gg* h)
	{
		*(int*)h = 0;
		return h;
	}

	internal unsafe static global::std.gh* afq(global::std.gh* h)
	{
		*(int*)h = 0;
		return h;
	}

	/// <summary>
	/// No per-node work is done for this range, and the allocator is not read.
	/// </summary>
	internal unsafe static void afx(global::EmeraldPathNode* _First, global::EmeraldPathNode* _Last, global::std.ch* _Al)
	{
	}

	/// <summary>
	/// Copies the bytes from _First up to _Last forward to _Dest and returns _Dest plus the byte
	/// count. A zero or negative distance copies nothing but still returns _Dest + distance. For
	/// example, 5 bytes copied to 0x9000 return 0x9005.
	/// </summary>
	internal unsafe static sbyte* afz(sbyte* _First, sbyte* _Last, sbyte* _Dest)
	{
		int num = (int)((byte*)_Last - (byte*)_First);
		nint num2 = num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, (uint)num, _First, (uint)num);
		}
		return (sbyte*)num2;
	}

	internal unsafe static void aga(sbyte* _First, sbyte* _Last, global::std.bx* _Al)
	{
	}

	/// <summary>
	/// Same copy as afz with the byte count held as uint; the vector argument h is not read.
	/// </summary>
	internal unsafe static sbyte* agb(global::std.fr* h, sbyte* _First, sbyte* _Last, sbyte* _Ptr)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First);
		nint num2 = (int)num + (nint)_Ptr;
		if (num > 0)
		{
			memmove_s(_Ptr, num, _First, num);
		}
		return (sbyte*)num2;
	}

	/// <summary>
	/// Writes *_Val into each byte from _First up to but not including _Last; equal pointers write
	/// nothing.
	/// </summary>
	internal unsafe static void agc(sbyte* _First, sbyte* _Last, sbyte* _Val)
	{
		sbyte* ptr = _First;
		if (_First != _Last)
		{
			do
			{
				*ptr = *_Val;
				ptr = (sbyte*)((byte*)ptr + 1);
			}
			while (ptr != _Last);
		}
	}

	/// <summary>
	/// Backward copy: the destination range ends at _Dest, so it starts at _Dest minus the byte
	/// count, and that start is returned. For example, 4 bytes with _Dest at 0x100 fill 0xFC
	/// through 0xFF and return 0xFC. memmove_s handles overlap, so the outcome matches an
	/// element-by-element copy from the back.
	/// </summary>
	internal unsafe static sbyte* agd(sbyte* _First, sbyte* _Last, sbyte* _Dest)
	{
		int num = (int)((byte*)_Last - (byte*)_First);
		sbyte* ptr = (sbyte*)((byte*)_Dest - num);
		if (num > 0)
		{
			memmove_s(ptr, (uint)num, _First, (uint)num);
		}
		return ptr;
	}

	/// <summary>
	/// The element count is the byte distance halved, and the bytes copied are that count times 2.
	/// A 6-byte distance gives 3 elements and returns _Dest + 6.
	/// </summary>
	internal unsafe static ushort* age(ushort* _First, ushort* _Last, ushort* _Dest)
	{
		int num = (int)((byte*)_Last - (byte*)_First) >> 1;
		int num2 = num * 2;
		nint num3 = num2 + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, (uint)num2, _First, (uint)num2);
		}
		return (ushort*)num3;
	}

	internal unsafe static void agf(ushort* _First, ushort* _Last, global::std.fu* _Al)
	{
	}

	/// <summary>
	/// Same as age, with the count held unsigned and the vector argument unused.
	/// </summary>
	internal unsafe static ushort* agg(global::std.fs* h, ushort* _First, ushort* _Last, ushort* _Ptr)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First) >> 1;
		int num2 = (int)num * 2;
		nint num3 = num2 + (nint)_Ptr;
		if (num > 0)
		{
			memmove_s(_Ptr, (uint)num2, _First, (uint)num2);
		}
		return (ushort*)num3;
	}

	/// <summary>
	/// 2-byte range fill: each element from _First up to _Last receives *_Val.
	/// </summary>
	internal unsafe static void agh(ushort* _First, ushort* _Last, ushort* _Val)
	{
		ushort* ptr = _First;
		if (_First != _Last)
		{
			do
			{
				*ptr = *_Val;
				ptr = (ushort*)((byte*)ptr + 2);
			}
			while (ptr != _Last);
		}
	}

	/// <summary>
	/// 2-byte backward copy that returns _Dest minus count * 2, the start of the written range; 3
	/// elements ending at 0x200 start at 0x1FA.
	/// </summary>
	internal unsafe static ushort* agi(ushort* _First, ushort* _Last, ushort* _Dest)
	{
		int num = (int)((byte*)_Last - (byte*)_First) >> 1;
		int num2 = num * 2;
		ushort* ptr = (ushort*)((byte*)_Dest - num2);
		if (num > 0)
		{
			memmove_s(ptr, (uint)num2, _First, (uint)num2);
		}
		return ptr;
	}

	/// <summary>
	/// Byte forward copy matching afz, returning the end of the destination range.
	/// </summary>
	internal unsafe static byte* agk(byte* _First, byte* _Last, byte* _Dest)
	{
		int num = (int)((byte*)_Last - (byte*)_First);
		nint num2 = num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, (uint)num, _First, (uint)num);
		}
		return (byte*)num2;
	}

	internal unsafe static void agl(byte* _First, byte* _Last, global::std.fw* _Al)
	{
	}

	internal unsafe static byte* agm(global::std.ft* h, byte* _First, byte* _Last, byte* _Ptr)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First);
		nint num2 = (int)num + (nint)_Ptr;
		if (num > 0)
		{
			memmove_s(_Ptr, num, _First, num);
		}
		return (byte*)num2;
	}

	/// <summary>
	/// Fill for unsigned bytes over a half-open range.
	/// </summary>
	internal unsafe static void agn(byte* _First, byte* _Last, byte* _Val)
	{
		byte* ptr = _First;
		if (_First != _Last)
		{
			do
			{
				*ptr = *_Val;
				ptr = (byte*)((byte*)ptr + 1);
			}
			while (ptr != _Last);
		}
	}

	/// <summary>
	/// Byte backward copy that returns the start address, _Dest minus the count.
	/// </summary>
	internal unsafe static byte* ago(byte* _First, byte* _Last, byte* _Dest)
	{
		int num = (int)((byte*)_Last - (byte*)_First);
		byte* ptr = (byte*)((byte*)_Dest - num);
		if (num > 0)
		{
			memmove_s(ptr, (uint)num, _First, (uint)num);
		}
		return ptr;
	}

	/// <summary>
	/// Fills _Count elements starting at _First with *_Val; the allocator argument is not read and
	/// nothing is returned. agr and ags do the same for 2-byte and unsigned byte elements.
	/// </summary>
	internal unsafe static void agq(sbyte* _First, uint _Count, sbyte* _Val, global::std.bx* _Al)
	{
		sbyte* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (sbyte*)((byte*)ptr + 1);
			}
			while (num > 0);
		}
	}

	internal unsafe static void agr(ushort* _First, uint _Count, ushort* _Val, global::std.fu* _Al)
	{
		ushort* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (ushort*)((byte*)ptr + 2);
			}
			while (num > 0);
		}
	}

	internal unsafe static void ags(byte* _First, uint _Count, byte* _Val, global::std.fw* _Al)
	{
		byte* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (byte*)((byte*)ptr + 1);
			}
			while (num > 0);
		}
	}

	/// <summary>
	/// Reads the pointer stored at _It and returns it; the overload with an extra tag argument
	/// returns the same value.
	/// </summary>
	internal unsafe static global::EmeraldPathNode* agt(global::EmeraldPathNode** _It)
	{
		return (global::EmeraldPathNode*)(*(int*)_It);
	}

	/// <summary>
	/// The tag helpers here return h or a default tag and read none of their arguments; the tag
	/// types only decide which overload is chosen.
	/// </summary>
	internal unsafe static global::std.random_access_iterator_tag* agu(global::std.random_access_iterator_tag* h, global::EmeraldPathNode** p, global::EmeraldPathNode** s)
	{
		return h;
	}

	internal unsafe static global::std._Nonscalar_ptr_iterator_tag agv(global::EmeraldPathNode** h, global::EmeraldPathNode** p)
	{
		global::std._Nonscalar_ptr_iterator_tag result = default(global::std._Nonscalar_ptr_iterator_tag);
		return result;
	}

	internal unsafe static global::std._Undefined_move_tag agz(global::EmeraldPathNode** h)
	{
		global::std._Undefined_move_tag result = default(global::std._Undefined_move_tag);
		return result;
	}

	internal unsafe static void afx(global::EmeraldPathNode* _First, global::EmeraldPathNode* _Last, global::std.ch* _Al, global::std._Nonscalar_ptr_iterator_tag __unnamed003)
	{
	}

	internal unsafe static sbyte* ahc(sbyte** _It)
	{
		return (sbyte*)(*(int*)_It);
	}

	internal unsafe static global::std.random_access_iterator_tag* ahd(global::std.random_access_iterator_tag* h, sbyte** p, sbyte** s)
	{
		return h;
	}

	internal unsafe static global::std._Scalar_ptr_iterator_tag ahe(sbyte** h, sbyte** p)
	{
		global::std._Scalar_ptr_iterator_tag result = default(global::std._Scalar_ptr_iterator_tag);
		return result;
	}

	/// <summary>
	/// Same forward copy as afz; the three tag parameters only select this overload.
	/// </summary>
	internal unsafe static sbyte* ahf(sbyte* _First, sbyte* _Last, sbyte* _Dest, global::std.random_access_iterator_tag __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		int num = (int)((byte*)_Last - (byte*)_First);
		nint num2 = num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, (uint)num, _First, (uint)num);
		}
		return (sbyte*)num2;
	}

	internal unsafe static void aga(sbyte* _First, sbyte* _Last, global::std.bx* _Al, global::std._Scalar_ptr_iterator_tag __unnamed003)
	{
	}

	/// <summary>
	/// Forward copy with an unsigned count; the allocator is not read.
	/// </summary>
	internal unsafe static sbyte* ahg(sbyte* _First, sbyte* _Last, sbyte* _Dest, global::std.bx* _Al)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First);
		nint num2 = (int)num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, num, _First, num);
		}
		return (sbyte*)num2;
	}

	/// <summary>
	/// Fills the half-open range by stepping _First until it reaches _Last; nothing is written when
	/// the two are equal.
	/// </summary>
	internal unsafe static void ahh(sbyte* _First, sbyte* _Last, sbyte* _Val)
	{
		if (_First != _Last)
		{
			do
			{
				*_First = *_Val;
				_First = (sbyte*)((byte*)_First + 1);
			}
			while (_First != _Last);
		}
	}

	internal unsafe static global::std._Undefined_move_tag ahi(sbyte** h)
	{
		global::std._Undefined_move_tag result = default(global::std._Undefined_move_tag);
		return result;
	}

	/// <summary>
	/// Backward copy selected by the undefined-move tag, with the same result as agd: it returns
	/// the start of the written range.
	/// </summary>
	internal unsafe static sbyte* ahj(sbyte* _First, sbyte* _Last, sbyte* _Dest, global::std.random_access_iterator_tag _First_dest_cat, global::std._Undefined_move_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		int num = (int)((byte*)_Last - (byte*)_First);
		sbyte* ptr = (sbyte*)((byte*)_Dest - num);
		if (num > 0)
		{
			memmove_s(ptr, (uint)num, _First, (uint)num);
		}
		return ptr;
	}

	/// <summary>
	/// Reads the 2-byte element pointer stored at _It.
	/// </summary>
	internal unsafe static ushort* ahk(ushort** _It)
	{
		return (ushort*)(*(int*)_It);
	}

	internal unsafe static global::std.random_access_iterator_tag* ahl(global::std.random_access_iterator_tag* h, ushort** p, ushort** s)
	{
		return h;
	}

	internal unsafe static global::std._Scalar_ptr_iterator_tag ahm(ushort** h, ushort** p)
	{
		global::std._Scalar_ptr_iterator_tag result = default(global::std._Scalar_ptr_iterator_tag);
		return result;
	}

	/// <summary>
	/// 2-byte forward copy selected by tags; returns _Dest + 2 * count.
	/// </summary>
	internal unsafe static ushort* ahn(ushort* _First, ushort* _Last, ushort* _Dest, global::std.random_access_iterator_tag __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		int num = (int)((byte*)_Last - (byte*)_First) >> 1;
		int num2 = num * 2;
		nint num3 = num2 + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, (uint)num2, _First, (uint)num2);
		}
		return (ushort*)num3;
	}

	internal unsafe static void agf(ushort* _First, ushort* _Last, global::std.fu* _Al, global::std._Scalar_ptr_iterator_tag __unnamed003)
	{
	}

	/// <summary>
	/// 2-byte forward copy with an unsigned count and an unused allocator.
	/// </summary>
	internal unsafe static ushort* aho(ushort* _First, ushort* _Last, ushort* _Dest, global::std.fu* _Al)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First) >> 1;
		int num2 = (int)num * 2;
		nint num3 = num2 + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, (uint)num2, _First, (uint)num2);
		}
		return (ushort*)num3;
	}

	/// <summary>
	/// 2-byte fill that steps _First by 2 bytes until it equals _Last.
	/// </summary>
	internal unsafe static void ahp(ushort* _First, ushort* _Last, ushort* _Val)
	{
		if (_First != _Last)
		{
			do
			{
				*_First = *_Val;
				_First = (ushort*)((byte*)_First + 2);
			}
			while (_First != _Last);
		}
	}

	internal unsafe static global::std._Undefined_move_tag ahq(ushort** h)
	{
		global::std._Undefined_move_tag result = default(global::std._Undefined_move_tag);
		return result;
	}

	/// <summary>
	/// 2-byte backward copy for the undefined-move tag path; returns _Dest - 2 * count.
	/// </summary>
	internal unsafe static ushort* ahr(ushort* _First, ushort* _Last, ushort* _Dest, global::std.random_access_iterator_tag _First_dest_cat, global::std._Undefined_move_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		int num = (int)((byte*)_Last - (byte*)_First) >> 1;
		int num2 = num * 2;
		ushort* ptr = (ushort*)((byte*)_Dest - num2);
		if (num > 0)
		{
			memmove_s(ptr, (uint)num2, _First, (uint)num2);
		}
		return ptr;
	}

	/// <summary>
	/// Reads the byte pointer stored at _It.
	/// </summary>
	internal unsafe static byte* ahs(byte** _It)
	{
		return (byte*)(*(int*)_It);
	}

	internal unsafe static global::std.random_access_iterator_tag* aht(global::std.random_access_iterator_tag* h, byte** p, byte** s)
	{
		return h;
	}

	internal unsafe static global::std._Scalar_ptr_iterator_tag ahu(byte** h, byte** p)
	{
		global::std._Scalar_ptr_iterator_tag result = default(global::std._Scalar_ptr_iterator_tag);
		return result;
	}

	/// <summary>
	/// Byte forward copy selected by tags; returns _Dest plus the byte count.
	/// </summary>
	internal unsafe static byte* ahv(byte* _First, byte* _Last, byte* _Dest, global::std.random_access_iterator_tag __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		int num = (int)((byte*)_Last - (byte*)_First);
		nint num2 = num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, (uint)num, _First, (uint)num);
		}
		return (byte*)num2;
	}

	internal unsafe static void agl(byte* _First, byte* _Last, global::std.fw* _Al, global::std._Scalar_ptr_iterator_tag __unnamed003)
	{
	}

	internal unsafe static byte* ahw(byte* _First, byte* _Last, byte* _Dest, global::std.fw* _Al)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First);
		nint num2 = (int)num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, num, _First, num);
		}
		return (byte*)num2;
	}

	/// <summary>
	/// Byte fill over the half-open range from _First to _Last.
	/// </summary>
	internal unsafe static void ahx(byte* _First, byte* _Last, byte* _Val)
	{
		if (_First != _Last)
		{
			do
			{
				*_First = *_Val;
				_First = (byte*)((byte*)_First + 1);
			}
			while (_First != _Last);
		}
	}

	internal unsafe static global::std._Undefined_move_tag ahy(byte** h)
	{
		global::std._Undefined_move_tag result = default(global::std._Undefined_move_tag);
		return result;
	}

	/// <summary>
	/// Byte backward copy: 10 bytes ending at 0x50A start at, and return, 0x500.
	/// </summary>
	internal unsafe static byte* ahz(byte* _First, byte* _Last, byte* _Dest, global::std.random_access_iterator_tag _First_dest_cat, global::std._Undefined_move_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		int num = (int)((byte*)_Last - (byte*)_First);
		byte* ptr = (byte*)((byte*)_Dest - num);
		if (num > 0)
		{
			memmove_s(ptr, (uint)num, _First, (uint)num);
		}
		return ptr;
	}

	/// <summary>
	/// Counted fill whose tag parameters serve only to choose the overload; aib and aic are the
	/// 2-byte and unsigned byte versions.
	/// </summary>
	internal unsafe static void aia(sbyte* _First, uint _Count, sbyte* _Val, global::std.bx* __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		sbyte* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (sbyte*)((byte*)ptr + 1);
			}
			while (num > 0);
		}
	}

	internal unsafe static void aib(ushort* _First, uint _Count, ushort* _Val, global::std.fu* __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		ushort* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (ushort*)((byte*)ptr + 2);
			}
			while (num > 0);
		}
	}

	internal unsafe static void aic(byte* _First, uint _Count, byte* _Val, global::std.fw* __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		byte* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (byte*)((byte*)ptr + 1);
			}
			while (num > 0);
		}
	}

	/// <summary>
	/// Empty body; the node pointer is not read.
	/// </summary>
	internal unsafe static void aie(global::std.ch* h, global::EmeraldPathNode* _Ptr)
	{
	}

	/// <summary>
	/// Same read as agt; the tag parameter is ignored.
	/// </summary>
	internal unsafe static global::EmeraldPathNode* agt(global::EmeraldPathNode** _It, global::std._Unchanged_checked_iterator_base_type_tag __unnamed001)
	{
		return (global::EmeraldPathNode*)(*(int*)_It);
	}

	internal unsafe static sbyte* ahc(sbyte** _It, global::std._Unchanged_checked_iterator_base_type_tag __unnamed001)
	{
		return (sbyte*)(*(int*)_It);
	}

	/// <summary>
	/// Forward byte copy for the undefined-move path. It returns _Dest + count, so 8 bytes copied
	/// to 0xA000 return 0xA008.
	/// </summary>
	internal unsafe static sbyte* aii(sbyte* _First, sbyte* _Last, sbyte* _Dest, global::std.bx* _Al, global::std._Undefined_move_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First);
		nint num2 = (int)num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, num, _First, num);
		}
		return (sbyte*)num2;
	}

	/// <summary>
	/// Backward copy selected by the scalar-pointer tag; returns _Dest minus the count.
	/// </summary>
	internal unsafe static sbyte* aij(sbyte* _First, sbyte* _Last, sbyte* _Dest, global::std.random_access_iterator_tag __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		int num = (int)((byte*)_Last - (byte*)_First);
		sbyte* ptr = (sbyte*)((byte*)_Dest - num);
		if (num > 0)
		{
			memmove_s(ptr, (uint)num, _First, (uint)num);
		}
		return ptr;
	}

	internal unsafe static ushort* ahk(ushort** _It, global::std._Unchanged_checked_iterator_base_type_tag __unnamed001)
	{
		return (ushort*)(*(int*)_It);
	}

	/// <summary>
	/// 2-byte forward copy on the undefined-move path; returns _Dest plus twice the element count.
	/// </summary>
	internal unsafe static ushort* aik(ushort* _First, ushort* _Last, ushort* _Dest, global::std.fu* _Al, global::std._Undefined_move_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First) >> 1;
		int num2 = (int)num * 2;
		nint num3 = num2 + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, (uint)num2, _First, (uint)num2);
		}
		return (ushort*)num3;
	}

	/// <summary>
	/// 2-byte backward copy selected by tags; returns the start of the written range.
	/// </summary>
	internal unsafe static ushort* ail(ushort* _First, ushort* _Last, ushort* _Dest, global::std.random_access_iterator_tag __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		int num = (int)((byte*)_Last - (byte*)_First) >> 1;
		int num2 = num * 2;
		ushort* ptr = (ushort*)((byte*)_Dest - num2);
		if (num > 0)
		{
			memmove_s(ptr, (uint)num2, _First, (uint)num2);
		}
		return ptr;
	}

	internal unsafe static byte* ahs(byte** _It, global::std._Unchanged_checked_iterator_base_type_tag __unnamed001)
	{
		return (byte*)(*(int*)_It);
	}

	/// <summary>
	/// Byte forward copy on the undefined-move path.
	/// </summary>
	internal unsafe static byte* aim(byte* _First, byte* _Last, byte* _Dest, global::std.fw* _Al, global::std._Undefined_move_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First);
		nint num2 = (int)num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, num, _First, num);
		}
		return (byte*)num2;
	}

	/// <summary>
	/// Byte backward copy selected by tags.
	/// </summary>
	internal unsafe static byte* ain(byte* _First, byte* _Last, byte* _Dest, global::std.random_access_iterator_tag __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		int num = (int)((byte*)_Last - (byte*)_First);
		byte* ptr = (byte*)((byte*)_Dest - num);
		if (num > 0)
		{
			memmove_s(ptr, (uint)num, _First, (uint)num);
		}
		return ptr;
	}

	/// <summary>
	/// Counted fill without allocator or tags; aip and aiq are the 2-byte and unsigned byte
	/// versions. A count of 0 writes nothing.
	/// </summary>
	internal unsafe static void aio(sbyte* _First, uint _Count, sbyte* _Val)
	{
		sbyte* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (sbyte*)((byte*)ptr + 1);
			}
			while (num > 0);
		}
	}

	internal unsafe static void aip(ushort* _First, uint _Count, ushort* _Val)
	{
		ushort* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (ushort*)((byte*)ptr + 2);
			}
			while (num > 0);
		}
	}

	internal unsafe static void aiq(byte* _First, uint _Count, byte* _Val)
	{
		byte* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (byte*)((byte*)ptr + 1);
			}
			while (num > 0);
		}
	}

	/// <summary>
	/// Empty body; no work is done for a single node.
	/// </summary>
	internal unsafe static void ais(global::EmeraldPathNode* _Ptr)
	{
	}

	/// <summary>
	/// Forward copy with an unused allocator argument; aiw and aix are the 2-byte and unsigned byte
	/// versions.
	/// </summary>
	internal unsafe static sbyte* aiv(sbyte* _First, sbyte* _Last, sbyte* _Dest, global::std.bx* _Al)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First);
		nint num2 = (int)num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, num, _First, num);
		}
		return (sbyte*)num2;
	}

	internal unsafe static ushort* aiw(ushort* _First, ushort* _Last, ushort* _Dest, global::std.fu* _Al)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First) >> 1;
		int num2 = (int)num * 2;
		nint num3 = num2 + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, (uint)num2, _First, (uint)num2);
		}
		return (ushort*)num3;
	}

	internal unsafe static byte* aix(byte* _First, byte* _Last, byte* _Dest, global::std.fw* _Al)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First);
		nint num2 = (int)num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, num, _First, num);
		}
		return (byte*)num2;
	}

	/// <summary>
	/// Returns h unchanged; aja and ajc below do the same for 2-byte and byte pointers.
	/// </summary>
	internal unsafe static global::std.random_access_iterator_tag* aiy(global::std.random_access_iterator_tag* h, sbyte** p)
	{
		return h;
	}

	/// <summary>
	/// Counted fill with unused tags; ajb and ajd have the same loop for the other element widths.
	/// </summary>
	internal unsafe static void aiz(sbyte* _First, uint _Count, sbyte* _Val, global::std.random_access_iterator_tag __unnamed003, global::std._Range_checked_iterator_tag __unnamed004)
	{
		sbyte* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (sbyte*)((byte*)ptr + 1);
			}
			while (num > 0);
		}
	}

	internal unsafe static global::std.random_access_iterator_tag* aja(global::std.random_access_iterator_tag* h, ushort** p)
	{
		return h;
	}

	internal unsafe static void ajb(ushort* _First, uint _Count, ushort* _Val, global::std.random_access_iterator_tag __unnamed003, global::std._Range_checked_iterator_tag __unnamed004)
	{
		ushort* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (ushort*)((byte*)ptr + 2);
			}
			while (num > 0);
		}
	}

	internal unsafe static global::std.random_access_iterator_tag* ajc(global::std.random_access_iterator_tag* h, byte** p)
	{
		return h;
	}

	internal unsafe static void ajd(byte* _First, uint _Count, byte* _Val, global::std.random_access_iterator_tag __unnamed003, global::std._Range_checked_iterator_tag __unnamed004)
	{
		byte* ptr;
		uint num = _Count;
		ptr = _First;
		if (0u < _Count)
		{
			do
			{
				*ptr = *_Val;
				num--;
				ptr = (byte*)((byte*)ptr + 1);
			}
			while (num > 0);
		}
	}

	/// <summary>
	/// Forward copy with the scalar-pointer tag; ajg and ajh follow for 2-byte and unsigned byte
	/// elements.
	/// </summary>
	internal unsafe static sbyte* ajf(sbyte* _First, sbyte* _Last, sbyte* _Dest, global::std.bx* __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First);
		nint num2 = (int)num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, num, _First, num);
		}
		return (sbyte*)num2;
	}

	internal unsafe static ushort* ajg(ushort* _First, ushort* _Last, ushort* _Dest, global::std.fu* __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First) >> 1;
		int num2 = (int)num * 2;
		nint num3 = num2 + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, (uint)num2, _First, (uint)num2);
		}
		return (ushort*)num3;
	}

	internal unsafe static byte* ajh(byte* _First, byte* _Last, byte* _Dest, global::std.fw* __unnamed003, global::std._Scalar_ptr_iterator_tag __unnamed004, global::std._Range_checked_iterator_tag __unnamed005)
	{
		uint num = (uint)((byte*)_Last - (byte*)_First);
		nint num2 = (int)num + (nint)_Dest;
		if (num > 0)
		{
			memmove_s(_Dest, num, _First, num);
		}
		return (byte*)num2;
	}

	/// <summary>
	/// Counted fill that decrements _Count and advances _First directly instead of using locals;
	/// with _Count 2 it writes _First[0] and _First[1].
	/// </summary>
	internal unsafe static void aiz(sbyte* _First, uint _Count, sbyte* _Val, global::std._Range_checked_iterator_tag __unnamed003)
	{
		if (0u < _Count)
		{
			do
			{
				*_First = *_Val;
				_Count--;
				_First = (sbyte*)((byte*)_First + 1);
			}
			while (_Count > 0);
		}
	}

	/// <summary>
	/// 2-byte counted fill in which each pass advances _First by 2 bytes, so count 3 covers 6
	/// bytes.
	/// </summary>
	internal unsafe static void ajb(ushort* _First, uint _Count, ushort* _Val, global::std._Range_checked_iterator_tag __unnamed003)
	{
		if (0u < _Count)
		{
			do
			{
				*_First = *_Val;
				_Count--;
				_First = (ushort*)((byte*)_First + 2);
			}
			while (_Count > 0);
		}
	}

	/// <summary>
	/// Unsigned byte counted fill with the same loop; a count of 0 skips the do-while entirely.
	/// </summary>
	internal unsafe static void ajd(byte* _First, uint _Count, byte* _Val, global::std._Range_checked_iterator_tag __unnamed003)
	{
		if (0u < _Count)
		{
			do
			{
				*_First = *_Val;
				_Count--;
				_First = (byte*)((byte*)_First + 1);
			}
			while (_Count > 0);
		}
	}
}

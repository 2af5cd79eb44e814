/*
 * Declares a COM coclass wrapper that the runtime creates by Guid. Method calls are forwarded to
 * the COM object by dispatch ID, and events are raised through the events interface. Its members
 * and dispatch IDs match the other Winsock coclass wrappers one for one, but this class has its
 * own Guid.
 */
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSWinsockLib
{
	/// <summary>
	/// With ComImport the runtime builds the COM object, and no class interface is exposed. Callers
	/// must cast to one of the implemented interfaces, or rely on the default member for late-bound
	/// access.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("6E5311A1-325D-4FFD-9AF4-B373F02AE458")]
	[ComSourceInterfaces("MSWinsockLib.DMSWinsockControlEvents\0\0")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FControl)]
	[DefaultMember("_RemoteHost")]
	[ComImport]
	public class Winsock3Class : IMSWinsockControl, Winsock3, DMSWinsockControlEvents_Event
	{
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AboutBox();

		/// <summary>
		/// Both arguments are optional. If one is left out, the interop layer sends a
		/// missing-argument VARIANT, and the control decides what that means.
		/// </summary>
		[DispId(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Connect([In][Optional][MarshalAs(UnmanagedType.Struct)] object RemoteHost, [In][Optional][MarshalAs(UnmanagedType.Struct)] object RemotePort);

		[DispId(65)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Listen();

		/// <summary>
		/// requestID crosses as a plain 32-bit integer by value, not as a VARIANT like the other
		/// arguments.
		/// </summary>
		[DispId(66)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Accept([In] int requestID);

		[DispId(67)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SendData([In][MarshalAs(UnmanagedType.Struct)] object data);

		[DispId(68)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetData([In][Out][MarshalAs(UnmanagedType.Struct)] ref object data, [In][Optional][MarshalAs(UnmanagedType.Struct)] object type, [In][Optional][MarshalAs(UnmanagedType.Struct)] object maxLen);

		/// <summary>
		/// Its signature matches GetData: an in/out data reference and two optional VARIANT
		/// arguments.
		/// </summary>
		[DispId(69)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void PeekData([In][Out][MarshalAs(UnmanagedType.Struct)] ref object data, [In][Optional][MarshalAs(UnmanagedType.Struct)] object type, [In][Optional][MarshalAs(UnmanagedType.Struct)] object maxLen);

		[DispId(70)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Close();

		[DispId(71)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Bind([In][Optional][MarshalAs(UnmanagedType.Struct)] object LocalPort, [In][Optional][MarshalAs(UnmanagedType.Struct)] object LocalIP);
	}
}

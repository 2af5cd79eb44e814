/*
 * Wraps a COM control for managed callers. The runtime routes each extern method to the underlying
 * object under the dispatch ID given in its attribute. Changing a DispId would send calls to a
 * different member of the COM object, so the IDs must match the control's type library.
 */
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSWinsockLib
{
	/// <summary>
	/// COM coclass wrapper for the base version of the control. Its TypeLibType flags leave out
	/// FHidden, which the other two versions set. The Guid selects the coclass that gets created.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("248DD896-BB45-11CF-9ABC-0080C7E7B78D")]
	[ComSourceInterfaces("MSWinsockLib.DMSWinsockControlEvents\0\0")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
	[DefaultMember("_RemoteHost")]
	[ComImport]
	public class WinsockClass : IMSWinsockControl, Winsock, DMSWinsockControlEvents_Event
	{
		/// <summary>
		/// -552 is the reserved OLE control dispatch ID for the about box. It is hidden from
		/// browsers even though the class itself is visible here.
		/// </summary>
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AboutBox();

		/// <summary>
		/// The host and port are optional VARIANTs. If a caller leaves one out, the interop layer
		/// passes a missing-argument value instead of null.
		/// </summary>
		[DispId(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Connect([In][Optional][MarshalAs(UnmanagedType.Struct)] object RemoteHost, [In][Optional][MarshalAs(UnmanagedType.Struct)] object RemotePort);

		[DispId(65)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Listen();

		[DispId(66)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Accept([In] int requestID);

		/// <summary>
		/// Data goes across as a VARIANT, so any boxed value is accepted at compile time, and the
		/// control decides whether that type is allowed.
		/// </summary>
		[DispId(67)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SendData([In][MarshalAs(UnmanagedType.Struct)] object data);

		[DispId(68)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetData([In][Out][MarshalAs(UnmanagedType.Struct)] ref object data, [In][Optional][MarshalAs(UnmanagedType.Struct)] object type, [In][Optional][MarshalAs(UnmanagedType.Struct)] object maxLen);

		/// <summary>
		/// Because data is a ref parameter, the caller must pass an assignable variable, and the
		/// control overwrites it with the result.
		/// </summary>
		[DispId(69)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void PeekData([In][Out][MarshalAs(UnmanagedType.Struct)] ref object data, [In][Optional][MarshalAs(UnmanagedType.Struct)] object type, [In][Optional][MarshalAs(UnmanagedType.Struct)] object maxLen);

		[DispId(70)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Close();

		/// <summary>
		/// Both the local port and the local IP may be left out. Each omitted argument reaches the
		/// control as a missing VARIANT.
		/// </summary>
		[DispId(71)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Bind([In][Optional][MarshalAs(UnmanagedType.Struct)] object LocalPort, [In][Optional][MarshalAs(UnmanagedType.Struct)] object LocalIP);
	}
}

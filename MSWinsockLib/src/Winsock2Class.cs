/*
 * Declares a managed wrapper for a COM control class. The runtime creates the COM object named by
 * the class Guid, and each extern method call goes to that object under its dispatch ID. Events
 * come back through the events source interface. Every argument crosses as a VARIANT, so callers
 * pass boxed values.
 */
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSWinsockLib
{
	/// <summary>
	/// ClassInterfaceType.None means no class interface is generated, so clients reach the object
	/// only through the interfaces it implements. The source-interface string is a null-separated
	/// list ended by a double null.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("39977C62-C383-463D-AF61-C71220634656")]
	[ComSourceInterfaces("MSWinsockLib.DMSWinsockControlEvents\0\0")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FControl)]
	[DefaultMember("_RemoteHost")]
	[ComImport]
	public class Winsock2Class : IMSWinsockControl, Winsock2, DMSWinsockControlEvents_Event
	{
		/// <summary>
		/// -552 is the reserved OLE control dispatch ID for the about box. FHidden keeps this
		/// method out of type browsers.
		/// </summary>
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AboutBox();

		[DispId(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Connect([In][Optional][MarshalAs(UnmanagedType.Struct)] object RemoteHost, [In][Optional][MarshalAs(UnmanagedType.Struct)] object RemotePort);

		[DispId(65)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Listen();

		[DispId(66)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Accept([In] int requestID);

		[DispId(67)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SendData([In][MarshalAs(UnmanagedType.Struct)] object data);

		/// <summary>
		/// Data is marked [In][Out]: the caller's value is sent in, and the control writes its
		/// result back into the same reference. Omitted type and maxLen are passed to the control
		/// as missing arguments.
		/// </summary>
		[DispId(68)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetData([In][Out][MarshalAs(UnmanagedType.Struct)] ref object data, [In][Optional][MarshalAs(UnmanagedType.Struct)] object type, [In][Optional][MarshalAs(UnmanagedType.Struct)] object maxLen);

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

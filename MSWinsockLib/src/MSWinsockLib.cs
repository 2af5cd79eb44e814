// The Winsock type library's interfaces and enum that the three coclass wrappers and the program name.
using System.Runtime.InteropServices;

namespace MSWinsockLib
{
	/// <summary>
	/// Dispatch interface of the socket control. It holds only the methods the three coclass
	/// wrappers declare; they carry the same dispatch ids.
	/// </summary>
	public interface IMSWinsockControl
	{
		[DispId(-552)]
		void AboutBox();

		[DispId(64)]
		void Connect([In][Optional][MarshalAs(UnmanagedType.Struct)] object RemoteHost, [In][Optional][MarshalAs(UnmanagedType.Struct)] object RemotePort);

		[DispId(65)]
		void Listen();

		[DispId(66)]
		void Accept([In] int requestID);

		[DispId(67)]
		void SendData([In][MarshalAs(UnmanagedType.Struct)] object data);

		[DispId(68)]
		void GetData([In][Out][MarshalAs(UnmanagedType.Struct)] ref object data, [In][Optional][MarshalAs(UnmanagedType.Struct)] object type, [In][Optional][MarshalAs(UnmanagedType.Struct)] object maxLen);

		[DispId(69)]
		void PeekData([In][Out][MarshalAs(UnmanagedType.Struct)] ref object data, [In][Optional][MarshalAs(UnmanagedType.Struct)] object type, [In][Optional][MarshalAs(UnmanagedType.Struct)] object maxLen);

		[DispId(70)]
		void Close();

		[DispId(71)]
		void Bind([In][Optional][MarshalAs(UnmanagedType.Struct)] object LocalPort, [In][Optional][MarshalAs(UnmanagedType.Struct)] object LocalIP);
	}

	/// <summary>
	/// Event source of the control. The wrappers declare no events, so it has no members here.
	/// </summary>
	public interface DMSWinsockControlEvents_Event
	{
	}

	/// <summary>Coclass interface of WinsockClass.</summary>
	public interface Winsock : IMSWinsockControl, DMSWinsockControlEvents_Event
	{
	}

	/// <summary>Coclass interface of Winsock2Class.</summary>
	public interface Winsock2 : IMSWinsockControl, DMSWinsockControlEvents_Event
	{
	}

	/// <summary>Coclass interface of Winsock3Class.</summary>
	public interface Winsock3 : IMSWinsockControl, DMSWinsockControlEvents_Event
	{
	}

	/// <summary>Value of the control's Protocol property.</summary>
	public enum ProtocolConstants
	{
		sckTCPProtocol = 0,
		sckUDPProtocol = 1
	}
}

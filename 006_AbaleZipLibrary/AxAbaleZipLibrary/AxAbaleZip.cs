/*
 * Wraps the AbaleZip ActiveX control so that a Windows Forms form can host it, as AxVisM wraps
 * VisM: AxAbaleZip creates the control from its class id, keeps a typed reference to its IAbaleZip
 * interface and forwards the members the forms use to it. Each forwarder throws
 * AxHost.InvalidActiveXStateException while that reference is not attached.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
namespace AxAbaleZipLibrary
{
	[System.Windows.Forms.AxHost.Clsid("{109f62dd-a274-4f75-9a88-3f982b953547}")]
	[DesignTimeVisible(true)]
	public class AxAbaleZip : System.Windows.Forms.AxHost
	{

		/// <summary>
		/// Typed reference to the control, set in AttachInterfaces, or by CreateHandle away from
		/// Windows; null until then.
		/// </summary>
		private AbaleZipLibrary.IAbaleZip ocx;

		public AxAbaleZip() : base("109f62dd-a274-4f75-9a88-3f982b953547")
		{
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(0x3e8)]
		public virtual System.String FilesToProcess
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("FilesToProcess" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.FilesToProcess;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("FilesToProcess" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.FilesToProcess=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(0x3e9)]
		public virtual System.String ZipFilename
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ZipFilename" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ZipFilename;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ZipFilename" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ZipFilename=value;
			}
		}
		/// <summary>
		/// Zips the files that FilesToProcess names into ZipFilename; abeSuccess (0) on success.
		/// </summary>
		public virtual AbaleZipLibrary.abeError Zip()
		{
			if (ocx == null) 
				throw new AxHost.InvalidActiveXStateException("Zip" , AxHost.ActiveXInvokeKind.MethodInvoke);
			return ocx.Zip();
		}
		/// <summary>
		/// Mono has no COM, and its AxHost.CreateHandle throws away from Windows. There the class
		/// whose ProgId is AbaleZipLibrary.AbaleZip (the AbaleZip stand-in beside the program) is
		/// attached as ocx instead, with no native window; on Windows AxHost creates the control.
		/// </summary>
		protected override void CreateHandle()
		{
			if (Environment.OSVersion.Platform == PlatformID.Win32NT)
				base.CreateHandle();
			else if (ocx == null)
				ocx = (AbaleZipLibrary.IAbaleZip)Microsoft.VisualBasic.Interaction.CreateObject("AbaleZipLibrary.AbaleZip", "");
		}

		/// <summary>
		/// AxHost calls this once the COM object exists; a failed cast leaves ocx null.
		/// </summary>
		protected override void AttachInterfaces() 
		{
			try 
			{
				ocx = (AbaleZipLibrary.IAbaleZip)GetOcx();
			}
			catch (Exception)
			{}
		}
	}
}

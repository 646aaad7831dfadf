/*
 * Wraps a COM ActiveX control so that a Windows Forms form can host it. AxVisM creates the control
 * from its class id and keeps a typed reference to its dispatch interface. Every property get,
 * property set and method call is forwarded straight to that reference. Each forwarder first
 * checks that the reference exists and throws AxHost.InvalidActiveXStateException if it does not,
 * so none of them work before the interfaces are attached. Events flow the other way: the control
 * calls AxVisMEventMulticaster through a COM connection point, and the multicaster asks its parent
 * AxVisM to invoke the .NET Executed or OnError handlers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Windows.Forms;
using Microsoft.Win32;
namespace AxVISMLib
{
	/// <summary>
	/// The Clsid attribute and the string passed to the base constructor hold the same class id,
	/// and AxHost uses it to create the COM object. DefaultProperty points at _VALUE, which carries
	/// DispId 0, the dispatch id that COM automation treats as an object's default member.
	/// DefaultEvent makes Executed the handler the designer wires on double-click.
	/// </summary>
	[System.Windows.Forms.AxHost.Clsid("{88f75483-0574-11d0-8085-0000c0bd354b}")]
	[DefaultProperty("_VALUE")]
	[DefaultEvent("Executed")]
	[DesignTimeVisible(true)]
	public class AxVisM : System.Windows.Forms.AxHost
	{

		/// <summary>
		/// Typed reference to the control's dispatch interface, set only in AttachInterfaces. Every
		/// property and method below tests it for null before use. It stays null if the cast there
		/// fails, and then every call throws InvalidActiveXStateException.
		/// </summary>
		private VISMLib._DVisM ocx;

		/// <summary>
		/// Sink object handed to the connection point. It is kept so it stays alive as long as the
		/// connection, and it is rebuilt on every CreateSink.
		/// </summary>
		private AxVisMEventMulticaster eventMulticaster;

		/// <summary>
		/// Connection returned when the sink is advised. DetachSink calls Disconnect on it, so it
		/// must be the cookie from the most recent CreateSink.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// Custom accessors store handlers in _ExecutedEvent rather than using a field-like event.
		/// This lets RaiseOnExecuted, which the multicaster calls, invoke the same delegate list.
		/// </summary>
		public event System.EventHandler Executed
		{
			// Synchronized on an instance accessor locks the AxVisM instance itself. Concurrent
			// add and remove calls therefore cannot lose each other's read-modify-write of the
			// delegate field.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				// Delegate.Combine treats a null left side as empty. The first subscriber
				// therefore simply becomes the field's value, and adding handler A then B yields a
				// list that invokes A and then B.
				_ExecutedEvent=(System.EventHandler)Delegate.Combine(_ExecutedEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				// Delegate.Remove drops the last occurrence of the handler and returns null once
				// the list is empty. Removing a handler that was never added leaves the list
				// unchanged.
				_ExecutedEvent=(System.EventHandler)Delegate.Remove(_ExecutedEvent, value);
			}
		}
		/// <summary>
		/// Holds the Executed handler list; a null value means no subscribers. RaiseOnExecuted
		/// tests for null before invoking.
		/// </summary>
		private System.EventHandler _ExecutedEvent;

		public event System.EventHandler OnError
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_OnErrorEvent=(System.EventHandler)Delegate.Combine(_OnErrorEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				_OnErrorEvent=(System.EventHandler)Delegate.Remove(_OnErrorEvent, value);
			}
		}
		/// <summary>
		/// Handler list behind the OnError event; it follows the same null-means-empty rule as
		/// _ExecutedEvent.
		/// </summary>
		private System.EventHandler _OnErrorEvent;

		/// <summary>
		/// Passing the class id to AxHost lets the base class create the COM object when the
		/// control's handle is needed, not here in the constructor.
		/// </summary>
		public AxVisM() : base("88f75483-0574-11d0-8085-0000c0bd354b")
		{
			// Registers AboutBox with AxHost so the base class can show the control's about box on
			// request. AboutBox itself still needs ocx to be attached.
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}
		/// <summary>
		/// Hidden keeps the Windows Forms designer from writing this property into generated
		/// initialization code, where it would run before the control exists and throw. The same
		/// attribute is repeated on every forwarded property. DispId records the dispatch id of the
		/// matching member on the COM interface.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(14)]
		public virtual System.String Code
		{
			get 
			{
				// Passing the member name and the kind of access into the exception makes a call
				// made too early report which member was used and whether it was a get, a set or a
				// method.
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Code" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Code;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Code" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Code=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(15)]
		public virtual System.Int32 Error
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Error" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Error;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Error" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Error=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(16)]
		public virtual System.String ErrorName
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ErrorName" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ErrorName;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ErrorName" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ErrorName=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(17)]
		public virtual System.Int32 Interval
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Interval" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Interval;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Interval" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Interval=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(18)]
		public virtual System.String NameSpace
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("NameSpace" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.NameSpace;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("NameSpace" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.NameSpace=value;
			}
		}
		/// <summary>
		/// P1 through P9 and P0 are untyped Object slots passed through unchanged. Any
		/// COM-compatible value the control accepts can be stored, and whatever the control returns
		/// is handed back as is.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(1)]
		public virtual System.Object P1
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P1" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.P1;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P1" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.P1=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(2)]
		public virtual System.Object P2
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P2" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.P2;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P2" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.P2=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(3)]
		public virtual System.Object P3
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P3" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.P3;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P3" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.P3=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(4)]
		public virtual System.Object P4
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P4" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.P4;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P4" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.P4=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(5)]
		public virtual System.Object P5
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P5" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.P5;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P5" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.P5=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(6)]
		public virtual System.Object P6
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P6" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.P6;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P6" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.P6=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(7)]
		public virtual System.Object P7
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P7" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.P7;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P7" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.P7=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(8)]
		public virtual System.Object P8
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P8" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.P8;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P8" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.P8=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(9)]
		public virtual System.Object P9
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P9" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.P9;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P9" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.P9=value;
			}
		}
		/// <summary>
		/// PLIST is forwarded the same way as the numbered slots, with no conversion on either
		/// side.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(10)]
		public virtual System.Object PLIST
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("PLIST" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.PLIST;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("PLIST" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PLIST=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(19)]
		public virtual System.Int32 TimeOut
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("TimeOut" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.TimeOut;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("TimeOut" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.TimeOut=value;
			}
		}
		/// <summary>
		/// VALUE has its own dispatch id, 20, and is a separate member from _VALUE below, even
		/// though both are typed Object.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(20)]
		public virtual System.Object VALUE
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("VALUE" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.VALUE;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("VALUE" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.VALUE=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(11)]
		public virtual System.Object P0
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P0" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.P0;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("P0" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.P0=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(21)]
		public virtual System.Int16 ExecFlag
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ExecFlag" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ExecFlag;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ExecFlag" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ExecFlag=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(22)]
		public virtual System.Object PDELIM
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("PDELIM" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.PDELIM;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("PDELIM" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PDELIM=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(23)]
		public virtual System.String FormName
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("FormName" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.FormName;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("FormName" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.FormName=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(24)]
		public virtual System.String ControlClasses
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ControlClasses" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ControlClasses;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ControlClasses" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ControlClasses=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(25)]
		public virtual System.String MServer
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("MServer" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.MServer;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("MServer" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.MServer=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(12)]
		public virtual System.Boolean ErrorTrap
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ErrorTrap" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ErrorTrap;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ErrorTrap" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ErrorTrap=value;
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(13)]
		public virtual System.Int32 LogMask
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("LogMask" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.LogMask;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("LogMask" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx.LogMask=value;
			}
		}
		/// <summary>
		/// DispId 0 makes this the COM default member, which the DefaultProperty attribute on the
		/// class also names. Reading or writing the object's value without a member name reaches
		/// this property.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[System.Runtime.InteropServices.DispId(0)]
		public virtual System.Object _VALUE
		{
			get 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("_VALUE" , AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx._VALUE;
			}
			set 
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("_VALUE" , AxHost.ActiveXInvokeKind.PropertySet);
				ocx._VALUE=value;
			}
		}
		/// <summary>
		/// The code string is passed to the control unchanged. Completion or failure is reported
		/// through the Executed and OnError events only while a sink is connected.
		/// </summary>
		public virtual void Execute(System.String code)
		{
			if (ocx == null) 
				throw new AxHost.InvalidActiveXStateException("Execute" , AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.Execute(code);
		}
		/// <summary>
		/// Forwards to the control's own about box. This method is also the delegate registered in
		/// the constructor, so both routes share the null check.
		/// </summary>
		public virtual void AboutBox()
		{
			if (ocx == null) 
				throw new AxHost.InvalidActiveXStateException("AboutBox" , AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.AboutBox();
		}
		/// <summary>
		/// Builds a new multicaster bound to this instance and advises it on the control's event
		/// interface. This relies on ocx already being set by AttachInterfaces.
		/// </summary>
		protected override void CreateSink() 
		{
			try 
			{
				eventMulticaster = new AxVisMEventMulticaster(this);
				// ConnectionPointCookie finds the connection point for _DVisMEvents on ocx and
				// registers the multicaster as its sink. If that throws, the exception is caught,
				// cookie keeps its previous value, and no events are delivered.
				cookie = new AxHost.ConnectionPointCookie(ocx , eventMulticaster , typeof(VISMLib._DVisMEvents));
			}
			catch (Exception)
			{}
		}

		/// <summary>
		/// Ends event delivery by disconnecting the cookie from CreateSink. Any exception,
		/// including one from a cookie that was never set, is caught, so teardown always continues.
		/// </summary>
		protected override void DetachSink() 
		{
			try 
			{
				cookie.Disconnect();
			}
			catch (Exception)
			{}
		}

		/// <summary>
		/// Mono has no COM, and its AxHost.CreateHandle throws away from Windows. There the class
		/// whose ProgId is VISMLib.VisM (the VisM stand-in beside the program) is attached as ocx
		/// instead, with no native window; on Windows AxHost creates the control as before.
		/// </summary>
		protected override void CreateHandle()
		{
			if (Environment.OSVersion.Platform == PlatformID.Win32NT)
				base.CreateHandle();
			else if (ocx == null)
				ocx = (VISMLib._DVisM)Microsoft.VisualBasic.Interaction.CreateObject("VISMLib.VisM", "");
		}

		/// <summary>
		/// AxHost calls this once the COM object exists. GetOcx returns that object, and the cast
		/// exposes the typed interface that every forwarder uses.
		/// </summary>
		protected override void AttachInterfaces() 
		{
			try 
			{
				// If the object does not implement _DVisM, the cast throws and the catch leaves
				// ocx null. From then on, every property and method throws
				// InvalidActiveXStateException instead of crashing.
				ocx = (VISMLib._DVisM)GetOcx();
			}
			catch (Exception)
			{}
		}
		/// <summary>
		/// Called only by the multicaster. It passes along the sender and arguments it is given,
		/// which are always the AxVisM and an empty EventArgs. With no subscribers the call does
		/// nothing.
		/// </summary>
		internal void RaiseOnExecuted(object sender, EventArgs e)
		{
			if(_ExecutedEvent != null)
				_ExecutedEvent(sender, e);
		}

		/// <summary>
		/// Same pattern as RaiseOnExecuted, but for the OnError list.
		/// </summary>
		internal void RaiseOnOnError(object sender, EventArgs e)
		{
			if(_OnErrorEvent != null)
				_OnErrorEvent(sender, e);
		}

	}
	/// <summary>
	/// ClassInterfaceType.None keeps COM from generating a class interface. Callers through COM see
	/// only the implemented _DVisMEvents interface, which is what the connection point expects of a
	/// sink.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxVisMEventMulticaster : VISMLib._DVisMEvents 
	{

		/// <summary>
		/// The AxVisM whose events this sink raises. It is set once in the constructor and is also
		/// the sender of every event.
		/// </summary>
		AxVisM parent;
	
		public AxVisMEventMulticaster(AxVisM parent)
		{
			this.parent = parent;
		}
	
		/// <summary>
		/// The control calls this through the connection point when it reports that code has run. A
		/// new empty EventArgs is created for each notification.
		/// </summary>
		public virtual void Executed()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnExecuted(parent, e);
		}

		/// <summary>
		/// The control calls this through the connection point to report an error. The error
		/// details are not passed in the event, so handlers read them from the control's Error and
		/// ErrorName properties.
		/// </summary>
		public virtual void OnError()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnOnError(parent, e);
		}
	}
}

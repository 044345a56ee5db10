/*
 * Hosts a COM ActiveX control on a Windows Forms surface: AxFvxPairEdge derives from AxHost, which
 * creates the control from its class id and then calls AttachInterfaces to store it as
 * IFvxPairEdge in ocx and CreateSink to connect the event receiver. Every property and method
 * forwards to ocx after a null check, throwing InvalidActiveXStateException while ocx is null.
 * Execute passes an image and a figure object to the control and gets a count back, and GetResult
 * passes an index and an object to it. AxFvxPairEdgeEventMulticaster is the receiver object
 * registered through the connection point.
 */
namespace AxFVXCOMPAIREDGELib
{
	/// <summary>
	/// The class id here must match the string given to the base constructor, because AxHost
	/// creates the COM instance from the constructor's value.
	/// </summary>
	[System.ComponentModel.DesignTimeVisible(true), System.Windows.Forms.AxHost.ClsidAttribute("{580cfe8a-9d1e-4ee8-a3e8-312318f19838}")]
	public class AxFvxPairEdge : System.Windows.Forms.AxHost
	{
		/// <summary>
		/// Stays null until AttachInterfaces casts the created control successfully; every wrapper
		/// member tests this before calling through.
		/// </summary>
		private FVXCOMPAIREDGELib.IFvxPairEdge ocx;
		
		private AxFvxPairEdgeEventMulticaster eventMulticaster;
		
		/// <summary>
		/// Set only by CreateSink and used by DetachSink to end the event connection.
		/// </summary>
		private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
		
		public AxFvxPairEdge() : 
				base("580cfe8a-9d1e-4ee8-a3e8-312318f19838")
		{
			// Registers AboutBox so AxHost's about-box request is routed through the wrapper,
			// which throws if ocx is still null.
			SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
		}
		
		/// <summary>
		/// Hidden keeps the forms designer from serializing this value into generated setup code,
		/// so it must be set at run time; DispIdAttribute gives the dispatch id this member uses on
		/// the COM interface.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispIdAttribute(1)]
		public virtual double Threshold
		{
			get
			{
				// This check repeats in every member: ocx is null before the control is created or
				// when the cast in AttachInterfaces failed.
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Threshold", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Threshold;
			}
			set
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Threshold", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Threshold = value;
			}
		}
		
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispIdAttribute(2)]
		public virtual int LineWidth
		{
			get
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.LineWidth;
			}
			set
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.LineWidth = value;
			}
		}
		
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispIdAttribute(4)]
		public virtual FVXCOMPAIREDGELib.START_POSITION_TYPE StartPosition
		{
			get
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StartPosition", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.StartPosition;
			}
			set
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StartPosition", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.StartPosition = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispIdAttribute(5)]
		public virtual int LineNum
		{
			get
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.LineNum;
			}
			set
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.LineNum = value;
			}
		}
		
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispIdAttribute(6)]
		public virtual FVXCOMPAIREDGELib.PAIREDGE_COLOR_TYPE Color
		{
			get
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Color", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Color;
			}
			set
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Color", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Color = value;
			}
		}
		
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispIdAttribute(7)]
		public virtual FVXCOMPAIREDGELib.PAIREDGE_DIRECTION BoxDirection
		{
			get
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BoxDirection", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.BoxDirection;
			}
			set
			{
				if ((this.ocx == null))
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BoxDirection", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.BoxDirection = value;
			}
		}
		
		/// <summary>
		/// The error value comes straight from the control through the out parameter, with no
		/// translation here.
		/// </summary>
		public virtual void GetErrReport(out int errRep)
		{
			if ((this.ocx == null))
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetErrReport", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.GetErrReport(out errRep);
		}
		
		public virtual void ShowPropertyPage()
		{
			if ((this.ocx == null))
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPropertyPage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.ShowPropertyPage();
		}
		
		/// <summary>
		/// Both inputs are typed object, so any COM object can be passed; the control, not this
		/// wrapper, decides what it accepts, and npCount is whatever it returns.
		/// </summary>
		public virtual void Execute(object pIFvxImage, object pIFigure, out int npCount)
		{
			if ((this.ocx == null))
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Execute", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.Execute(pIFvxImage, pIFigure, out npCount);
		}
		
		/// <summary>
		/// nIndexNo and pIFvResult go to the control unchanged; no range check is made here.
		/// </summary>
		public virtual void GetResult(int nIndexNo, object pIFvResult)
		{
			if ((this.ocx == null))
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetResult", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.GetResult(nIndexNo, pIFvResult);
		}
		
		public virtual void AboutBox()
		{
			if ((this.ocx == null))
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AboutBox();
		}

		/// <summary>
		/// Create the ActiveX control sink, if events exist on the ocx.
		/// </summary>
		protected override void CreateSink()
		{
			// If creating the receiver or connecting fails, the exception is swallowed and cookie
			// is left null, so no events arrive.
			try 
			{
				//Active X control event multi-cast support
				eventMulticaster = new AxFvxPairEdgeEventMulticaster(this);
				cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(FVXCOMPAIREDGELib._IFvxPairEdgeEvents));
			}
			catch (System.Exception ) 
			{
			}
		}
		
		/// <summary>
		/// Detach the ActiveX control sink, if events exist on the ocx.
		/// </summary>
		protected override void DetachSink()
		{
			try 
			{
				// When CreateSink did not set cookie, this call throws NullReferenceException,
				// which the empty catch absorbs.
				cookie.Disconnect();
			}
			catch (System.Exception ) 
			{
			}
		}
		
		/// <summary>
		/// This method maps from unmanaged ocx object to managed ocx object.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try 
			{
				// GetOcx returns the created COM object; if it does not implement IFvxPairEdge the
				// cast throws, the catch absorbs it, and ocx stays null so later calls raise
				// InvalidActiveXStateException.
				this.ocx = ((FVXCOMPAIREDGELib.IFvxPairEdge)(this.GetOcx()));
			}
			catch (System.Exception ) 
			{
			}
		}
    }

	/// <summary>
	/// This class helps you to sink events from the unmanaged ocx using Com connection point mechanism.
	/// </summary>
	[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public class AxFvxPairEdgeEventMulticaster : FVXCOMPAIREDGELib._IFvxPairEdgeEvents
	{
		/// <summary>
		/// The hosting control this receiver was created for, passed in by CreateSink.
		/// </summary>
		private AxFvxPairEdge parent;
		
		public AxFvxPairEdgeEventMulticaster(AxFvxPairEdge parent)
		{
			this.parent = parent;
		}
	}
}

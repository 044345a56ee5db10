/*
 * Declares managed bindings for a COM object. It is configured through six properties, run with
 * Execute (two IUnknown inputs and an int returned through an out parameter), and queried with
 * GetResult using an int index and an IUnknown argument. FvxPairEdgeClass is a ComImport class
 * whose extern members the runtime routes to the COM object by the same DispIds that IFvxPairEdge
 * declares. The FvxPairEdge interface names FvxPairEdgeClass as its coclass, so `new
 * FvxPairEdge()` creates that object. ComEventInterface attributes tie two event interfaces to the
 * internal EventProvider classes; each provider wraps an IConnectionPointContainer, looks up one
 * connection point in Init, and when disposed unadvises the sinks it holds and releases that
 * connection point.
 */
namespace FVXCOMPAIREDGELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// _IFvxPairEdgePropEvents_SinkHelper に関するクラスです。
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IFvxPairEdgePropEvents_SinkHelper : _IFvxPairEdgePropEvents
    {
        /// <summary>
        /// システムが使用します。
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// システムが使用します。
        /// </summary>
        internal _IFvxPairEdgePropEvents_SinkHelper()
        {
            // Zero until something sets it. The provider's Finalize passes whatever this field
            // holds to IConnectionPoint.Unadvise, so it must hold the cookie returned by the
            // matching Advise call before the sink goes into the provider's list.
            m_dwCookie = 0;
        }
    }

    /// <summary>
    /// _IFvxPairEdgePropEvents_EventProvider に関するクラスです。
    /// </summary>
    internal sealed class _IFvxPairEdgePropEvents_EventProvider : _IFvxPairEdgePropEvents_Event, IDisposable
    {
        /// <summary>
        /// システムが使用します。
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// システムが使用します。
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// システムが使用します。
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// システムが使用します。
        /// </summary>
        private void Init()
        {
            // Receives the connection point that the container returns for the requested interface
            // ID.
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP;
            // These 16 bytes form the interface ID of the outgoing event interface whose
            // connection point is requested. They must match what the COM object's container
            // recognizes, or the lookup below fails.
            System.Guid tmpGUID = new System.Guid(new byte[] { 136, 192, 39, 245, 43, 21, 78, 70, 170, 67, 252, 194, 137, 59, 117, 148 });
            // This is the ComTypes declaration without PreserveSig, so a failing HRESULT from the
            // container is thrown as an exception. In that case m_ConnectionPoint stays null,
            // which is the state Finalize checks for.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out pCP);
            // A non-null value here is what Finalize treats as "setup completed, something to
            // release".
            m_ConnectionPoint = pCP;
            // The list is created only after the lookup has succeeded. Finalize's early return on
            // a null connection point therefore also keeps it from iterating a list that was never
            // created.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// システムが使用します。
        /// </summary>
        public _IFvxPairEdgePropEvents_EventProvider(Object pContainer)
        {
            // Only the container is stored here; no connection-point lookup happens until Init.
            // The cast throws InvalidCastException if pContainer does not implement
            // IConnectionPointContainer.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pContainer;
        }

        /// <summary>
        /// システムが使用します。
        /// </summary>
        public void Dispose()
        {
            // Runs the unadvise-and-release cleanup synchronously, so sinks are detached at the
            // moment the caller disposes rather than whenever the garbage collector runs.
            Finalize();
            // After explicit cleanup, the garbage collector is told not to run finalization for
            // this object.
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// システムが使用します。
        /// </summary>
        public void Finalize()
        {
            // Init never ran, or its lookup failed: there is nothing to unadvise or release.
            if (m_ConnectionPoint == null)
            {
                return;
            }
            // Each sink's cookie is unadvised while the connection point is still held. The order
            // matters: once the connection point is released below, there is no object left to
            // unadvise through.
            foreach (_IFvxPairEdgePropEvents_SinkHelper sink in m_aEventSinkHelpers)
            {
                // Passes the cookie stored on the sink. A cookie left at its initial zero is still
                // passed as is.
                m_ConnectionPoint.Unadvise(sink.m_dwCookie);
            }
            // Releases this wrapper's reference to the COM connection point now rather than
            // waiting for garbage collection.
            Marshal.ReleaseComObject(m_ConnectionPoint);
            // Clearing the field makes any later call return at the null check. A second Dispose
            // or Finalize therefore neither unadvises the same cookies again nor releases the
            // wrapper twice.
            m_ConnectionPoint = null;
        }
    }

    /// <summary>
    /// _IFvxPairEdgeEvents_SinkHelper に関するクラスです。
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IFvxPairEdgeEvents_SinkHelper : _IFvxPairEdgeEvents
    {
        /// <summary>
        /// システムが使用します。
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// システムが使用します。
        /// </summary>
        internal _IFvxPairEdgeEvents_SinkHelper()
        {
            // Same role as the property-events sink's cookie: this provider's Finalize passes it
            // to Unadvise, so it must carry the cookie from the matching Advise call.
            m_dwCookie = 0;
        }
    }

    /// <summary>
    /// _IFvxPairEdgeEvents_EventProvider に関するクラスです。
    /// </summary>
    internal sealed class _IFvxPairEdgeEvents_EventProvider : _IFvxPairEdgeEvents_Event, IDisposable
    {
        /// <summary>
        /// システムが使用します。
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// システムが使用します。
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// システムが使用します。
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// システムが使用します。
        /// </summary>
        private void Init()
        {
            // Receives the connection point found for this provider's event interface ID.
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP;
            // The interface ID bytes for this provider's event interface. They differ from the
            // property-events provider's bytes, so each provider attaches to its own connection
            // point on the same container.
            System.Guid tmpGUID = new System.Guid(new byte[] { 14, 110, 75, 233, 123, 14, 204, 70, 143, 255, 93, 172, 163, 192, 82, 245 });
            // Same lookup as the property-events provider. A failing HRESULT is thrown, leaving
            // m_ConnectionPoint null for Finalize to detect.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out pCP);
            // Finalize treats a non-null connection point as the sign that there is something to
            // unadvise and release.
            m_ConnectionPoint = pCP;
            // Created only after a successful lookup, so the null check in Finalize also guards
            // against iterating a missing list.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// システムが使用します。
        /// </summary>
        public _IFvxPairEdgeEvents_EventProvider(Object pContainer)
        {
            // Stores the container only; the cast throws if the object does not implement
            // IConnectionPointContainer, and the connection point is looked up later in Init.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pContainer;
        }

        /// <summary>
        /// システムが使用します。
        /// </summary>
        public void Dispose()
        {
            // Performs the unadvise-and-release step immediately so the COM object stops holding
            // these sinks as soon as the caller disposes.
            Finalize();
            // Tells the garbage collector not to run finalization for this object once it has been
            // cleaned up explicitly.
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// システムが使用します。
        /// </summary>
        public void Finalize()
        {
            // Init never ran, or its lookup failed: there is nothing to unadvise or release.
            if (m_ConnectionPoint == null)
            {
                return;
            }
            // Every sink in the list is unadvised through the still-held connection point, before
            // that connection point is released below.
            foreach (_IFvxPairEdgeEvents_SinkHelper sink in m_aEventSinkHelpers)
            {
                // Uses the cookie stored on the sink; a sink whose cookie was never set passes its
                // initial zero.
                m_ConnectionPoint.Unadvise(sink.m_dwCookie);
            }
            // Drops the managed wrapper's reference to the connection point immediately.
            Marshal.ReleaseComObject(m_ConnectionPoint);
            // Nulling the field makes repeated Dispose or Finalize calls stop at the null check,
            // with no second unadvise or release.
            m_ConnectionPoint = null;
        }
    }
    /// <summary>
    /// FvxPairEdgeClass クラスが実装するインターフェイスです。
    /// </summary>
    [ComImport, Guid("A93FA4A0-73E4-415B-A498-FB016CE71F22"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IFvxPairEdge
    {
        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(1)]
        double Threshold { [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(2)]
        int LineWidth { [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(4)]
        START_POSITION_TYPE StartPosition { [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(5)]
        int LineNum { [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(6)]
        PAIREDGE_COLOR_TYPE Color { [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(7)]
        PAIREDGE_DIRECTION BoxDirection { [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のメソッドです。
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void GetErrReport(out int ErrRep);

        /// <summary>
        /// IFvxPairEdge のメソッドです。
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ShowPropertyPage();

        /// <summary>
        /// IFvxPairEdge のメソッドです。
        /// </summary>
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Execute([In, MarshalAs(UnmanagedType.IUnknown)] object pIFvxImage, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFigure, out int npCount);

        /// <summary>
        /// IFvxPairEdge のメソッドです。
        /// </summary>
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void GetResult([In] int nIndexNo, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFvResult);

        /// <summary>
        /// IFvxPairEdge のメソッドです。
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void AboutBox();
    }

    /// <summary>
    /// FvxPairEdge のイベント インターフェイスです。
    /// </summary>
    [ComImport, Guid("E94B6E0E-0E7B-46CC-8FFF-5DACA3C052F5"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _IFvxPairEdgeEvents
    {
    }

    /// <summary>
    /// FvxPairEdge のプロパティ イベント インターフェイスです。
    /// </summary>
    [ComImport, Guid("F527C088-152B-464E-AA43-FCC2893B7594"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _IFvxPairEdgePropEvents
    {
    }

    /// <summary>
    /// _IFvxPairEdgeEvents のイベントを公開するインターフェイスです。
    /// </summary>
    [ComEventInterface(typeof(_IFvxPairEdgeEvents), typeof(_IFvxPairEdgeEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _IFvxPairEdgeEvents_Event
    {
    }

    /// <summary>
    /// _IFvxPairEdgePropEvents のイベントを公開するインターフェイスです。
    /// </summary>
    [ComEventInterface(typeof(_IFvxPairEdgePropEvents), typeof(_IFvxPairEdgePropEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _IFvxPairEdgePropEvents_Event
    {
    }

    /// <summary>
    /// FvxPairEdgeClass のコクラス インターフェイスです。
    /// </summary>
    [ComImport, Guid("A93FA4A0-73E4-415B-A498-FB016CE71F22"), CoClass(typeof(FvxPairEdgeClass))]
    public interface FvxPairEdge : IFvxPairEdge, _IFvxPairEdgeEvents_Event
    {
    }

    /// <summary>
    /// FvxPairEdge コインクリエイタブル クラスです。
    /// </summary>
    [ComSourceInterfaces("FVXCOMPAIREDGELib._IFvxPairEdgeEvents\0\0"), Guid("580CFE8A-9D1E-4EE8-A3E8-312318F19838"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class FvxPairEdgeClass : IFvxPairEdge, FvxPairEdge, _IFvxPairEdgeEvents_Event
    {
        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(1)]
        public virtual extern double Threshold { [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(2)]
        public virtual extern int LineWidth { [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(4)]
        public virtual extern START_POSITION_TYPE StartPosition { [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(5)]
        public virtual extern int LineNum { [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(6)]
        public virtual extern PAIREDGE_COLOR_TYPE Color { [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// IFvxPairEdge のプロパティです。
        /// </summary>
        [DispId(7)]
        public virtual extern PAIREDGE_DIRECTION BoxDirection { [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }

        /// <summary>
        /// FvxPairEdge からオーバーライドしました。
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GetErrReport(out int ErrRep);

        /// <summary>
        /// FvxPairEdge からオーバーライドしました。
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ShowPropertyPage();

        /// <summary>
        /// FvxPairEdge からオーバーライドしました。
        /// </summary>
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.IUnknown)] object pIFvxImage, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFigure, out int npCount);

        /// <summary>
        /// FvxPairEdge からオーバーライドしました。
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(13)]
        public virtual extern void GetResult([In] int nIndexNo, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFvResult);

        /// <summary>
        /// FvxPairEdge からオーバーライドしました。
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-552)]
        public virtual extern void AboutBox();
    }

    // 列挙型

    /// <summary>
    /// FvxPairEdge の PAIREDGE_COLOR_TYPE 列挙型です。
    /// </summary>
    public enum PAIREDGE_COLOR_TYPE : int
    {
        /// <summary>
        /// The Color property takes this enum, and its int underlying value is what crosses to the
        /// COM object. Keep 0 and 1 as they are, because renumbering changes what the component
        /// receives.
        /// </summary>
        PAIREDGE_BLACK = 0,
        PAIREDGE_WHITE = 1,
    }
    /// <summary>
    /// FvxPairEdge の PAIREDGE_DIRECTION 列挙型です。
    /// </summary>
    public enum PAIREDGE_DIRECTION : int
    {
        /// <summary>
        /// BoxDirection is typed with this enum, and the COM object receives the int value, so 0
        /// and 1 are fixed by the component's side of the interface.
        /// </summary>
        PAIREDGE_HORIZONTAL = 0,
        PAIREDGE_VERTICAL = 1,
    }
    /// <summary>
    /// FvxPairEdge の START_POSITION_TYPE 列挙型です。
    /// </summary>
    public enum START_POSITION_TYPE : int
    {
        /// <summary>
        /// StartPosition is typed with this enum, and the int value 0 or 1 is what the property
        /// getter and setter exchange with the COM object.
        /// </summary>
        FROM_START = 0,
        FROM_END = 1,
    }
}

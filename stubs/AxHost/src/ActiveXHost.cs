// Stand-in for System.Windows.Forms.AxHost (no ActiveX under Mono): creates the managed stand-in
// control whose [Guid] is the CLSID, attaches it and connects its event sink as AxHost would.
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxHostStandIn
{
	public interface IHostedControl { void SetHost(Control host); }

	public interface IEventSource { void Advise(object sink); void Unadvise(object sink); }

	public class ActiveXHost : Control, ISupportInitialize
	{
		private readonly Guid clsid;
		private object instance;

		protected ActiveXHost(string clsid) { this.clsid = new Guid(clsid); }

		/// <summary>
		/// Only stored here, while AxHost loads the control's saved properties from it.
		/// </summary>
		public System.Windows.Forms.AxHost.State OcxState { get; set; }

		public void BeginInit() { }

		public void EndInit()
		{
			if (instance != null) return;
			instance = Activator.CreateInstance(FindClass());
			(instance as IHostedControl)?.SetHost(this);
			AttachInterfaces();
			CreateSink();
		}

		/// <summary>
		/// Searches the loaded assemblies, then the DLLs beside the program, for a class with this
		/// [Guid], where AxHost creates the control through COM.
		/// </summary>
		private Type FindClass()
		{
			Func<Assembly, Type> find = a => { try { return a.GetTypes().FirstOrDefault(t => t.IsClass && !t.IsImport && t.IsDefined(typeof(GuidAttribute), false) && t.GUID == clsid); } catch { return null; } };
			return AppDomain.CurrentDomain.GetAssemblies().Select(find).FirstOrDefault(t => t != null)
				?? Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll").Select(f => { try { return find(Assembly.LoadFrom(f)); } catch { return null; } }).FirstOrDefault(t => t != null)
				?? throw new COMException("Class not registered: " + clsid.ToString("B"), unchecked((int)0x80040154));
		}

		public object GetOcx() { return instance; }

		protected bool PropsValid() { return instance != null; }

		protected virtual void AttachInterfaces() { }

		protected virtual void CreateSink() { }

		protected virtual void DetachSink() { }

		protected override void Dispose(bool disposing)
		{
			if (disposing && instance != null) { DetachSink(); instance = null; }
			base.Dispose(disposing);
		}

		protected static Color GetColorFromOleColor(uint color) { return ColorTranslator.FromOle((int)color); }

		protected static uint GetOleColorFromColor(Color color) { return (uint)ColorTranslator.ToOle(color); }

		public enum ActiveXInvokeKind { MethodInvoke, PropertyGet, PropertySet }

		public class InvalidActiveXStateException : Exception
		{
			public InvalidActiveXStateException(string name, ActiveXInvokeKind kind) : base(kind + " of " + name + " needs the control to be created.") { }
		}

		[AttributeUsage(AttributeTargets.Class, Inherited = false)]
		public sealed class ClsidAttribute : Attribute
		{
			public ClsidAttribute(string clsid) { Value = clsid; }
			public string Value { get; }
		}

		public class ConnectionPointCookie
		{
			private readonly IEventSource source;
			private object sink;

			/// <summary>
			/// Advises the sink through IEventSource, not through a COM connection point as
			/// AxHost's cookie does.
			/// </summary>
			public ConnectionPointCookie(object source, object sink, Type eventInterface)
			{
				if (!eventInterface.IsInstanceOfType(sink)) throw new InvalidCastException();
				this.source = (IEventSource)source;
				this.source.Advise(sink);
				this.sink = sink;
			}

			public void Disconnect()
			{
				if (sink != null) { source.Unadvise(sink); sink = null; }
			}
		}
	}
}

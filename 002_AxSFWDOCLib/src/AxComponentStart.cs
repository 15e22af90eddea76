using System;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace AxComponents
{
	/// <summary>
	/// Starts an ActiveX control where there is no COM (off Windows): the component is the class in
	/// the program's folder that carries the control's CLSID as its Guid, and the wrapper's event
	/// multicaster is advised on the component's connection point for the event interface.
	/// One copy of this file is compiled into each Ax wrapper library (002, 004, 001).
	/// </summary>
	internal static class AxComponentStart
	{
		internal static bool OffWindows
		{
			get { return Environment.OSVersion.Platform != PlatformID.Win32NT; }
		}

		/// <summary>
		/// Makes the component for the wrapper's ClsidAttribute. Throws COMException
		/// (REGDB_E_CLASSNOTREG) when no class in the program's folder carries that CLSID.
		/// The wrapper has no window here, so it can take no focus: as a tab stop it would get the
		/// form's focus at start, and keys would reach no control; it is made no tab stop.
		/// </summary>
		internal static object Create(AxHost wrapper)
		{
			wrapper.TabStop = false;
			AxHost.ClsidAttribute clsidAttribute = (AxHost.ClsidAttribute)Attribute.GetCustomAttribute(wrapper.GetType(), typeof(AxHost.ClsidAttribute), true);
			Guid clsid = new Guid(clsidAttribute.Value);
			foreach (Assembly assembly in CandidateAssemblies())
			{
				Type[] types;
				try
				{
					types = assembly.GetTypes();
				}
				catch (ReflectionTypeLoadException e)
				{
					types = e.Types;
				}
				foreach (Type type in types)
				{
					if (type != null && type.IsClass && !type.IsAbstract && !type.IsImport && type.GUID == clsid
						&& Attribute.IsDefined(type, typeof(GuidAttribute), false))
					{
						return Activator.CreateInstance(type);
					}
				}
			}
			throw new COMException("Class not registered: " + clsid.ToString("B"), unchecked((int)0x80040154));
		}

		/// <summary>
		/// Connects the sink to the component's connection point for the event interface. A
		/// component without that connection point raises no events, as under COM.
		/// </summary>
		internal static void Advise(object component, object sink, Type eventInterface)
		{
			IConnectionPointContainer container = component as IConnectionPointContainer;
			if (container == null)
			{
				return;
			}
			Guid iid = eventInterface.GUID;
			IConnectionPoint connectionPoint;
			container.FindConnectionPoint(ref iid, out connectionPoint);
			if (connectionPoint != null)
			{
				int cookie;
				connectionPoint.Advise(sink, out cookie);
			}
		}

		private static System.Collections.Generic.IEnumerable<Assembly> CandidateAssemblies()
		{
			foreach (Assembly loaded in AppDomain.CurrentDomain.GetAssemblies())
			{
				yield return loaded;
			}
			string folder = AppDomain.CurrentDomain.BaseDirectory;
			foreach (string pattern in new string[] { "*.dll", "*.exe" })
			{
				foreach (string file in Directory.GetFiles(folder, pattern))
				{
					Assembly assembly = null;
					try
					{
						AssemblyName name = AssemblyName.GetAssemblyName(file);
						assembly = Assembly.Load(name);
					}
					catch (Exception)
					{
					}
					if (assembly != null)
					{
						yield return assembly;
					}
				}
			}
		}
	}
}

using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Runtime.Serialization.Formatters.Binary;
using EvraRia.Logging;

namespace EvraRia.Util
{
	public class ObjectUtilsJN
	{
	    private static readonly EvraRia.Logging.Interfaces.ILog LOG = LogManager.getLogger(typeof(ObjectUtilsJN));

		private static readonly object SyncRoot = new object();

		private static readonly Dictionary<Type, FieldInfo[]> FIELD_INFO_CACHE = new Dictionary<Type, FieldInfo[]>();

		/// <summary>
		/// Needs a parameterless constructor. Reference fields are shared with the original, not
		/// cloned.
		/// </summary>
		public static object shallowCopy(object obj)
		{
			Type type = obj.GetType();
			FieldInfo[] fieldInfos;
			// The lock guards only the shared field cache, since Dictionary is not thread-safe for
			// concurrent writes.
			lock (SyncRoot)
			{
				if (!FIELD_INFO_CACHE.ContainsKey(type))
				{
					var cacheList = new List<FieldInfo>();
					getAllField(type, cacheList);
					FIELD_INFO_CACHE[type] = cacheList.ToArray();
				}
				fieldInfos = FIELD_INFO_CACHE[type];
			}
			object target = Activator.CreateInstance(type);
			foreach (FieldInfo field in fieldInfos)
			{
				field.SetValue(target, field.GetValue(obj));
			}
			return target;
		}

		/// <summary>
		/// Every type in the object graph must be [Serializable], or Serialize throws. The copy has
		/// no references shared with the original.
		/// </summary>
		public static object deepCopy(object obj)
		{
			using (var ms = new MemoryStream())
			{

				var bf = new BinaryFormatter();

				bf.Serialize(ms, obj);

				// Rewinds the stream so Deserialize reads from the start of what was just written.
				ms.Position = 0;

				return bf.Deserialize(ms);
			}
		}

		/**
		 * Erzeugt eine Instanz vom angegebenen Typ anhand des Klassennamens und der Assemblydatei.
		 * 
		 * @param className
		 *      Name der Klasse angehängt mit dem Paketnamen. Also zum Beispiel die Klasse ValueObjectJN im
		 *      Paket Common.Util ist der Klassenname Common.Util.ValueObjectJN.
		 * 
		 * @param assemblyName
		 * 		Pfad und Dateiname in der die Klasse definiert ist. Zum Beispiel die Klasse ValueObjectJN im
		 * 		Verzeichnips EvraRia in der Assembly EvraRia.dll ist der Assemblyname \EvraRia\EvraRia.dll.
		 * 
		 * @return
		 * 		Instanz der angegebenen Klasse.
		 * 
		 * @throws Exception
		 * 		Falls eine Programmfehler vorliegt.
		 */
		public static object createInstance(String className, String assemblyName, String path)
		{
			// Loads the assembly from path joined with assemblyName. Loading failures are logged
			// and rethrown unchanged.
			LOG.info($"Try to load type '{className}' in assembly '{assemblyName}'...");
			
			object instance;
			try
			{
				Assembly assembly = Assembly.LoadFrom(Path.Combine(path, assemblyName));
				instance = assembly.CreateInstance(className);
			}
			catch (Exception ex)
			{
				var msg = $"Could not load type '{className}' in assembly '{assemblyName}'";
				LOG.error(msg, ex);
				throw;
			}
			
			// CreateInstance returns null when className is not found in the assembly, so this is
			// reported as an error.
			if (instance == null)
			{
				var msg = $"Instantiated type '{className}' in assembly '{assemblyName}' is null";
				LOG.error(msg);
				throw new Exception(msg);
			}
			
			LOG.info($"Type '{className}' in assembly '{assemblyName}' successfully loaded.");
			
			return instance;
		}
		
		/// <summary>
		/// Collects instance fields, including private ones, up the base chain, because GetFields
		/// does not return private fields of base classes.
		/// </summary>
		private static void getAllField(Type type, IList<FieldInfo> fieldInfos)
		{
			FieldInfo[] fieldInfoArr = type.GetFields(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic);
			foreach (FieldInfo fieldInfo in fieldInfoArr)
			{
				fieldInfos.Add(fieldInfo);
			}
			if (type.BaseType != typeof(Object))
			{
				getAllField(type.BaseType, fieldInfos);
			}
		}

		/// <summary>
		/// True when either runtime type is assignable from the other, so a base and a derived type
		/// match in both directions.
		/// </summary>
		public static bool compareTypes(object source, object target)
		{
			var currentType = source.GetType();
			var comparingType = target.GetType();

			return currentType.IsAssignableFrom(comparingType) || comparingType.IsAssignableFrom(currentType);
		}

		public static string getClassName(object obj)
		{
			return obj.GetType().FullName;
		}
	}
}

/*
 * Copies a map into a new instance whose values are each cloned through ICloneable, while keys are
 * carried over as they are.
 */
using System.Xml.Serialization;
using System.Collections.Generic;
using System;
using EvraRia.Collection.Interfaces;

namespace EvraRia.Collection {
	public class CloneableMapJN<TK, TV> : MapJN<TK, TV>, ICloneable where TV : ICloneable {
		new public object Clone() {
			CloneableMapJN<TK,TV> map = new CloneableMapJN<TK,TV>();
			foreach (KeyValuePair<TK, TV> entry in this) {
				map.Add(entry.Key, (TV)entry.Value.Clone());
			}

			return map;
		}
	}
}

/*
 * Plain container for six contact strings. It offers get/set methods, matching properties over the
 * same fields, and a Clone that copies every field.
 */
using System;
using System.Security.Permissions;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.Personendaten
{
	/// <summary>
	/// Unlike Kind it does not derive from AbstractBaseObject, so changes raise no data-changed
	/// events.
	/// </summary>
	[Serializable]
	public class Kontaktdaten: IKontaktdaten, ICloneable
	{
		/// <summary>
		/// All fields start as empty strings, so getters return empty rather than null unless a
		/// caller stores null.
		/// </summary>
		private string telefon1 = string.Empty;
		private string telefon2 = string.Empty;
		private string fax = string.Empty;
		private string email = string.Empty;
		private string homepage = string.Empty;
		private string handy = string.Empty;
		
		public void setTelefon1(string value)
		{
			this.telefon1 = value;
		}
		
		public string getTelefon1()
		{
			return this.telefon1;
		}
		
		public void setTelefon2(string value)
		{
			this.telefon2 = value;
		}
		
		public string getTelefon2()
		{
			return this.telefon2;
		}
		
		public void setFax(string value)
		{
			this.fax = value;
		}
		
		public string getFax()
		{
			return this.fax;
		}
		
		public void setEmail(string value)
		{
			this.email = value;
		}
		
		public string getEmail()
		{
			return this.email;
		}
		
		public void setHomepage(string value)
		{
			this.homepage = value;
		}
		
		public string getHomepage()
		{
			return this.homepage;
		}
		
		public void setHandy(string value)
		{
			this.handy = value;
		}
		
		public string getHandy()
		{
			return this.handy;
		}
		
		/// <summary>
		/// Copies each string reference; since strings are immutable, the clone can be changed
		/// independently.
		/// </summary>
		public Object Clone()
		{
			Kontaktdaten clone = new Kontaktdaten();
			clone.setTelefon1(this.getTelefon1());
			clone.setTelefon2(this.getTelefon2());
			clone.setFax(this.getFax());
			clone.setEmail(this.getEmail());
			clone.setHomepage(this.getHomepage());
			clone.setHandy(this.getHandy());
			
			return clone;
		}
		
		#region QuickProperties
		/// <summary>
		/// These properties write the fields directly, just as the set methods do, so the two
		/// access paths are interchangeable.
		/// </summary>
		public string Telefon1
		{
			get
			{
				return this.telefon1;
			}
			set
			{
				this.telefon1 = value;
			}
		}
		public string Telefon2
		{
			get
			{
				return this.telefon2;
			}
			set
			{
				this.telefon2 = value;
			}
		}
		public string Fax
		{
			get
			{
				return this.fax;
			}
			set
			{
				this.fax = value;
			}
		}
		public string Email
		{
			get
			{
				return this.email;
			}
			set
			{
				this.email = value;
			}
		}
		public string Homepage
		{
			get
			{
				return this.homepage;
			}
			set
			{
				this.homepage = value;
			}
		}
		public string Handy
		{
			get
			{
				return this.handy;
			}
			set
			{
				this.handy = value;
			}
		}
		#endregion
	}
}

/*
 * Turns enum members into text and back. GetEnumDescription reads a member's DescriptionAttribute
 * by reflection, and GetEnumValues copies Enum.GetValues into an Enum array. EnumToString picks a
 * per-type switch by the value's runtime type and returns its fixed label, falling back to the
 * member name for any other enum type. StringToDinFormat reverses DinFormatToString for the DIN A0
 * to A7 labels only. ToZoomRegion maps a pick point to the matching zoom region. Every switch
 * throws ArgumentException for a value it does not list.
 */
using System;
using System.ComponentModel;
using System.Reflection;

namespace EasyRaster.WF
{
	/// <summary>
	/// Hilfsfunktionen für Enumerationen
	/// </summary>
	public static class EnumHelper
	{
		#region Enum-Elemente - Beschreibung

		/// <summary>
		/// Description-Attribut eines Enumerationselement liefern
		/// </summary>
		/// <param name="value">Enumerationselement</param>
		/// <returns>Description-Attribut als string</returns>
		/// <exception cref="ArgumentNullException">Wenn das Argument null ist</exception>
		public static string GetEnumDescription (Enum value)
		{
			if (value == null)
			{
				throw new ArgumentNullException ("value");
			}
			
			// The field is found by the name ToString returns, so DinFormat.DinA4 resolves to the
			// static field DinA4, which is where the attributes sit.
			FieldInfo fi = value.GetType ().GetField (value.ToString ());

			// Inherited attributes are ignored, and the cast holds because GetCustomAttributes
			// with a type argument returns an array of that type.
			DescriptionAttribute[] attributes = (DescriptionAttribute[])fi.GetCustomAttributes (typeof (DescriptionAttribute), false);
			
			// A member without a description yields an empty string, never null, so callers can
			// show the result directly.
			if (attributes.Length > 0)
			{
				return attributes[0].Description;
			}
			else
			{
				return string.Empty;
			}
		}
		
		#endregion 

		#region Enum-Elemente - Werte

		/// <summary>
		/// Enum-Werte liefern
		/// </summary>
		/// <param name="enumType">Enum-Typ</param>
		/// <returns>Enum-Elemente des Typs</returns>
		public static Enum[] GetEnumValues (Type enumType)
		{
			// Enum.GetValues throws ArgumentException when enumType is not an enum, and lists the
			// members ordered by their underlying value.
			Array a = Enum.GetValues (enumType);
			Enum[] enums = new Enum[a.Length];

			for (int i = 0; i < a.Length; i++) 
			{
				// Each element comes back boxed, and a boxed enum value converts to Enum, so this
				// cast holds for every element.
				enums[i] = (Enum)a.GetValue (i);
			}
				
			return enums;
		}
		
		#endregion 

		#region Enum-Umwandlung

		/// <summary>
		/// Liefert eine eindeutige Kennung für ein Enum-Element
		/// </summary>
		/// <param name="enumValue">Enum-Element</param>
		/// <returns>Kennung</returns>
		internal static string EnumToString (this Enum enumValue)
		{
			// Each test is an exact runtime type check, so PickPoint.Middle gives "mittig" and a
			// member of any unlisted enum gives its plain name, e.g. "Rotate90".
			if (enumValue is MideNo.DinFormat)
			{
				return DinFormatToString ((MideNo.DinFormat)enumValue);
			}
			else if (enumValue is PickPoint)
			{
				return PickPointToString ((PickPoint)enumValue);
			}
			else if (enumValue is ZoomRegion)
			{
				return ZoomRegionToString ((ZoomRegion)enumValue);
			}
			else if (enumValue is BooleanValue)
			{
				return BooleanValueToString ((BooleanValue)enumValue);
			}
			else 
			{
				// This fallback returns the member name, or the number for a value without a
				// defined member.
				return enumValue.ToString ();
			}
		}

		

		/// <summary>
		/// DinFormat nach String umwandeln
		/// </summary>
		/// <param name="dinFormat">Din-Format</param>
		/// <returns>String</returns>
		public static string DinFormatToString (MideNo.DinFormat dinFormat)
		{
			// A value outside the listed members, such as a number cast to DinFormat, falls
			// through to the exception below.
			switch (dinFormat)
			{
				case MideNo.DinFormat.Oversized:
					return "Oversized";
				case MideNo.DinFormat.DinA0:
					return "DIN A0";
				case MideNo.DinFormat.DinA1:
					return "DIN A1";
				case MideNo.DinFormat.DinA2:
					return "DIN A2";
				case MideNo.DinFormat.DinA3:
					return "DIN A3";
				case MideNo.DinFormat.DinA4:
					return "DIN A4";
				case MideNo.DinFormat.DinA5:
					return "DIN A5";
				case MideNo.DinFormat.DinA6:
					return "DIN A6";
				case MideNo.DinFormat.DinA7:
					return "DIN A7";
			}

			// The second ArgumentException argument is the parameter name, here filled with the
			// method name and the rejected value.
			throw new ArgumentException ("Umwandlung von DinFormat in Zeichenkette nicht möglich!", "EnumHelper.DinFormatToString.dinFormat: " + dinFormat.ToString ());
		}

		/// <summary>
		/// Zeichenkette in DinFormat umwandeln
		/// </summary>
		/// <param name="str">Zeichenkette</param>
		/// <returns>DinFormat</returns>
		public static MideNo.DinFormat StringToDinFormat (string str)
		{
			// Matching is exact and case sensitive, so "DIN A4" gives DinA4 while "din a4", null
			// or "Oversized" reach the exception.
			switch (str)
			{
				case "DIN A0":
					return MideNo.DinFormat.DinA0;
				case "DIN A1":
					return MideNo.DinFormat.DinA1;
				case "DIN A2":
					return MideNo.DinFormat.DinA2;
				case "DIN A3":
					return MideNo.DinFormat.DinA3;
				case "DIN A4":
					return MideNo.DinFormat.DinA4;
				case "DIN A5":
					return MideNo.DinFormat.DinA5;
				case "DIN A6":
					return MideNo.DinFormat.DinA6;
				case "DIN A7":
					return MideNo.DinFormat.DinA7;
			}
			
			throw new ArgumentException ("Umwandlung von Zeichenkette in DinFormat nicht möglich!", "EnumHelper.StringToDinFormat.s: " + str);
		}

		/// <summary>
		/// BooleanValue nach String umwandeln
		/// </summary>
		/// <param name="booleanValue">BooleanValue</param>
		/// <returns>String</returns>
		public static string BooleanValueToString (BooleanValue booleanValue)
		{
			// Yes gives "Ja" and No gives "Nein"; anything else throws.
			switch (booleanValue)
			{
				case BooleanValue.Yes:
					return "Ja";
				case BooleanValue.No:
					return "Nein";
			}

			throw new ArgumentException ("Umwandlung von BooleanValue in Zeichenkette nicht möglich!", "EnumHelper.BooleanValueToString.booleanValue: " + booleanValue.ToString ());
		}

		/// <summary>
		/// PickPoint nach String umwandeln
		/// </summary>
		/// <param name="pickPoint">PickPoint</param>
		/// <returns>String</returns>
		public static string PickPointToString (PickPoint pickPoint)
		{
			switch (pickPoint)
			{
				case PickPoint.LeftTop:
					return "links oben";
				case PickPoint.RightTop:
					return "rechts oben";
				case PickPoint.LeftBottom:
					return "links unten";
				case PickPoint.RightBottom:
					return "rechts unten";
				case PickPoint.Middle:
					return "mittig";
			}

			throw new ArgumentException ("Umwandlung von PickPoint in Zeichenkette nicht möglich!", "EnumHelper.PickPointToString.pickPoint: " + pickPoint.ToString ());
		}
		
		/// <summary>
		/// ZoomRegion nach String umwandeln
		/// </summary>
		/// <param name="zoomRegion">ZoomRegion</param>
		/// <returns>String</returns>
		public static string ZoomRegionToString (ZoomRegion zoomRegion)
		{
			switch (zoomRegion)
			{
				case ZoomRegion.LeftTop:
					return "Zoom links oben";
				case ZoomRegion.LeftBottom:
					return "Zoom links unten";
				case ZoomRegion.RightTop:
					return "Zoom rechts oben";
				case ZoomRegion.RightBottom:
					return "Zoom rechts unten";
				case ZoomRegion.All:
					return "Zoom alles";
				case ZoomRegion.Label:
					return "Schriftfeldzoom";
			}

			throw new ArgumentException ("Umwandlung von ZoomRegion in Zeichenkette nicht möglich!", "EnumHelper.ZoomRegionToString.zoomRegion: " + zoomRegion.ToString ());
		}
		
		/// <summary>
		/// ZoomRegion aus PickPoint ermitteln
		/// </summary>
		/// <param name="pickPoint">PickPoint</param>
		/// <returns>ZoomRegion</returns>
		public static ZoomRegion ToZoomRegion (this PickPoint pickPoint)
		{
			// The four corners map one to one, Middle widens to All, and ZoomRegion.Label is never
			// produced from a pick point.
			switch (pickPoint)
			{
				case PickPoint.LeftTop:
					return ZoomRegion.LeftTop;
				case PickPoint.RightTop:
					return ZoomRegion.RightTop;
				case PickPoint.LeftBottom:
					return ZoomRegion.LeftBottom;
				case PickPoint.RightBottom:
					return ZoomRegion.RightBottom;
				case PickPoint.Middle:
					return ZoomRegion.All;
			}

			throw new ArgumentException ("Konvertierung nach ZoomRegion nicht möglich!", "EnumHelper.ToZoomRegion.pickPoint = " + pickPoint.ToString ());
		}

		#endregion 
	}
}

/*
 * Describes one input field of a data entry step: name, length limits, CSV column number, default
 * and current data, autocomplete suggestions and which auto variable (SystemVariable) fills it.
 * Setters for lengths, field number and zoom id reject out-of-range values. Clone deep-copies the
 * suggestions, while NewId gives the field and its suggestions new ids. DataFieldComparer orders
 * fields by Position or FieldNo for sorting.
 */
using System;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.Collections.Generic;

namespace EasyRaster.WF {
	[Serializable]
	public class DataField {
		private Guid dataEntryId = Guid.Empty;
		private Guid id = Guid.NewGuid();
		private string name = string.Empty;
		/// <summary>
		/// Both limits start at the lowest allowed length, 1.
		/// </summary>
		private int minLength = MinFieldLength;
		private int maxLength = MinFieldLength;
		private int fieldNo = 1;
		private bool required;
		private string data = string.Empty;
		private string defaultData = string.Empty;
		private bool autoComplete;
		private List<AutoCompleteValue> autoCompleteValues = new List<AutoCompleteValue>();
		/// <summary>
		/// 0 is the index of "Keine" in DataEntry's auto-variable list.
		/// </summary>
		private int systemVariable;
		private bool useToGenerateFileName = true;
		private int zoomId = 1;
		private int position;
		
		/// <summary>
		/// Length limits and field numbers are both kept within 0..32767 or 1..32767 by the setters
		/// below.
		/// </summary>
		public const int MinFieldLength = 1;
		public const int MaxFieldLength = 32767;
		public const int MinFieldNo = 0;
		public const int MaxFieldNo = 32767;

		public
			#region Properties
		Guid Id {
			get { return id; }
			set { id = value; }
		}
        
		public Guid DataEntryId {
			get { return dataEntryId; }
			set { dataEntryId = value; }
		}

		public string Name {
			get { return name; }
			set { name = value; }
		}

		public int MinLength {
			get { return minLength; }
			set {
				// Values outside [1, 32767] throw and leave the old minimum in place; the setter
				// does not compare it with MaxLength.
				if (value < MinFieldLength || value > MaxFieldLength)
					throw new ArgumentOutOfRangeException("DataField.MinLength", "Der Wert für die Mindestlänge muss folgender Bedingung genügen: l e [" + MinFieldLength.ToString() + "," + MaxFieldLength.ToString() + "]");
				minLength = value;
			}
		}

		public int MaxLength {
			get { return maxLength; }
			set {
				if (value < MinFieldLength || value > MaxFieldLength)
					throw new ArgumentOutOfRangeException("DataField.MaxLength", "Der Wert für die Maximallänge muss folgender Bedingung genügen: l e [" + MinFieldLength.ToString() + "," + MaxFieldLength.ToString() + "]");
				maxLength = value;
			}
		}

		public bool Required {
			get { return required; }
			set { required = value; }
		}

		public string DefaultData {
			get { return defaultData; }
			set { defaultData = value; }
		}

		public bool AutoComplete {
			get { return autoComplete; }
			set { autoComplete = value; }
		}

		/// <summary>
		/// Live list used inside the assembly; XML serialization reads and writes it through
		/// XmlAutoCompleteValues.
		/// </summary>
		[XmlIgnore]
		internal List<AutoCompleteValue> AutoCompleteValues {
			get { return autoCompleteValues; }
		}

		[XmlArray("AutoCompleteValues")]
		[XmlArrayItem(typeof(AutoCompleteValue))]
		public AutoCompleteValue[] XmlAutoCompleteValues {
			get { return autoCompleteValues.ToArray(); }
			set {
				// Deserialization replaces all suggestions with the array's contents.
				autoCompleteValues.Clear();
				autoCompleteValues.AddRange(value);
			}
		}

		public int FieldNo {
			get { return fieldNo; }
			set {
				// Accepts 0..32767. DataEntry treats 0 as "no CSV column" and assigns new numbers
				// from 1 upward.
				if (value < MinFieldNo || value > MaxFieldNo)
					throw new ArgumentOutOfRangeException("DataField.FieldNo", "Der Wert für die Feldnummer muss folgender Bedingung genügen: f e [" + MinFieldNo.ToString() + "," + MaxFieldNo.ToString() + "]");
				fieldNo = value;
			}
		}

		public bool UseToGenerateFileName {
			get { return useToGenerateFileName; }
			set { useToGenerateFileName = value; }
		}

		/// <summary>
		/// Stores an index into DataEntry's auto-variable list. DataEntry treats 4 and 5 specially
		/// when it builds file names.
		/// </summary>
		public int SystemVariable {
			get { return systemVariable; }
			set { systemVariable = value; }
		}

		public int Position {
			get { return position; }
			set { position = value; }
		}

		public string Data {
			get { return data; }
			set { data = value; }
		}

		public int ZoomId {
			get { return zoomId; }
			set {
				// Negative ids throw; 0 and above are accepted.
				if (value < 0)
					throw new ArgumentOutOfRangeException("ZoomId", "Der Wert für eine Identifikations-Nummer muss folgender Bedingung genügen: id ≥ 0");
				zoomId = value;
			}
		}

		#endregion

		#region Konstruktoren

		public DataField() {
		}

		public DataField(Guid dataEntryId) {
			this.dataEntryId = dataEntryId;
		}

		private DataField(DataField toCopy) {
			CopyFrom(toCopy);
		}

		/// <summary>
		/// Unlike DataEntry.CopyFrom, each suggestion is cloned, so the copy owns separate
		/// AutoCompleteValue objects with the same ids.
		/// </summary>
		private void CopyFrom(DataField toCopy) {

			id = toCopy.id;
			dataEntryId = toCopy.dataEntryId;
			name = toCopy.name;
			minLength = toCopy.minLength;
			maxLength = toCopy.maxLength;
			fieldNo = toCopy.fieldNo;
			required = toCopy.required;
			data = toCopy.data;
			defaultData = toCopy.defaultData;
			autoComplete = toCopy.autoComplete;

			autoCompleteValues.Clear();
			for (int i = 0; i < toCopy.autoCompleteValues.Count; i++) {
				var acv = toCopy.autoCompleteValues[i].Clone();
				autoCompleteValues.Add(acv);
			}

			systemVariable = toCopy.systemVariable;
			useToGenerateFileName = toCopy.useToGenerateFileName;
			zoomId = toCopy.zoomId;
			position = toCopy.position;
		}

		public DataField Clone() {
			return new DataField(this);
		}

		/// <summary>
		/// New field id first, so each suggestion is re-linked to the new id rather than the old
		/// one.
		/// </summary>
		public void NewId(Guid newDataEntryId) {
			dataEntryId = newDataEntryId;
			id = Guid.NewGuid();

			for (int i = 0; i < autoCompleteValues.Count; i++) {
				autoCompleteValues[i].NewId(id);
			}
		}

		/// <summary>
		/// Values come out in list order, with duplicates kept.
		/// </summary>
		public string[] GetAutoCompleteValuesAsStringArray() {
			var values = new List<string>();
			for (int i = 0; i < autoCompleteValues.Count; i++) {
				values.Add(autoCompleteValues[i].Value);
			}
			return values.ToArray();
		}

		#endregion
	}

	/// <summary>
	/// Sorts fields by Position or FieldNo, ascending unless descending is set; equal keys compare
	/// as 0. Null arguments throw, so sorted lists must not contain nulls.
	/// </summary>
	class DataFieldComparer : IComparer<DataField> {
		internal enum CompareBy { Position, FieldNo }
		private CompareBy compareBy;
		private bool descending;

		internal DataFieldComparer(CompareBy compareBy) {
			this.compareBy = compareBy;
		}

		#region IComparer Members

		public int Compare(DataField x, DataField y) {
			if (null == x) {
				throw new ArgumentNullException("x");
			}
			if (null == y) {
				throw new ArgumentNullException("y");
			}
			// The descending branch mirrors the ascending one with the signs swapped.
			if (descending) {
				switch (compareBy) {
					case CompareBy.Position:
						if (x.Position > y.Position) {
							return -1;
						} else if (x.Position < y.Position) {
							return 1;
						} else {
							return 0;
						}
					case CompareBy.FieldNo:
						if (x.FieldNo > y.FieldNo) {
							return -1;
						} else if (x.FieldNo < y.FieldNo) {
							return 1;
						} else {
							return 0;
						}
					default:
						return 0;
				}
			} else {
				switch (compareBy) {
					case CompareBy.Position:
						if (x.Position > y.Position) {
							return 1;
						} else if (x.Position < y.Position) {
							return -1;
						} else {
							return 0;
						}

					case CompareBy.FieldNo:
						if (x.FieldNo > y.FieldNo) {
							return 1;
						} else if (x.FieldNo < y.FieldNo) {
							return -1;
						} else {
							return 0;
						}
					default:
						return 0;
				}
			}
		}

		#endregion
	}
}

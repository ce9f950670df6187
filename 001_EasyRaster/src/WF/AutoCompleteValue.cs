/*
 * Holds one autocomplete suggestion for a data field, linked to that field through DataFieldId.
 * Clone copies all three values, including Id. NewId instead moves the value to a new owner field
 * and gives it a fresh Id.
 */
using System;

namespace EasyRaster.WF {
	[Serializable]
	public class AutoCompleteValue {

		private Guid id = Guid.NewGuid();
		private Guid dataFieldId = Guid.Empty;
		private string _value = string.Empty;

		public Guid Id {
			get { return id; }
			set { id = value; }
		}
		
		public Guid DataFieldId {
			get { return dataFieldId; }
			set { dataFieldId = value; }
		}

		public string Value {
			get { return _value; }
			set { _value = value; }
		}

		public AutoCompleteValue() {
		}

		public AutoCompleteValue(Guid dataFieldId) {
			this.dataFieldId = dataFieldId;
		}

		private AutoCompleteValue(AutoCompleteValue toCopy) {
			CopyFrom(toCopy);
		}

		private void CopyFrom(AutoCompleteValue toCopy) {
			id = toCopy.id;
			dataFieldId = toCopy.dataFieldId;
			_value = toCopy._value;
		}

		public AutoCompleteValue Clone() {
			return new AutoCompleteValue(this);
		}

		/// <summary>
		/// Gives this value a new Id and points it at the new owner field, so a duplicated field's
		/// suggestions do not share ids with the source.
		/// </summary>
		public void NewId(Guid newDataFieldId) {
			dataFieldId = newDataFieldId;
			id = Guid.NewGuid();
		}
	}
}

/*
 * Workflow step that collects values for a list of DataField entries, appends them as one row to a
 * delimited data file and can build a new image file name from them. Execute only starts entry
 * through the main form and returns at once. The outcome arrives later through EndDataEntry, which
 * on confirmation runs ProcessData to write the main file, its backup and, optionally, a per-image
 * file, then reports back to the form. The preceding file-selection step supplies the original
 * image name and receives the generated one. Static helpers manage field numbers and the auto
 * variables whose values GetAutoVariableValue resolves.
 */
using System;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.Collections.Generic;

namespace EasyRaster.WF {
  [Serializable]
  public class DataEntry: WorkStepBase, IWorkStep {

    /// <summary>
    /// Ergebnis der Datenerfassung für EndDataEntry: 1 = bestätigt, 0 = abgebrochen.
    /// </summary>
    public static class DataEntryResult {
      public const int Ok = 1;
      public const int Cancel = 0;
    }

    #region AutoCompleteValue spezifisch

    private Guid workflowId = Guid.Empty;
    private Guid id = Guid.NewGuid();
    private string stepName = "Datenerfassung";
    private int position;

    public int TypeId {
      get { return WorkSteps.TypeIdDataEntry; }
    }

    public string StepName {
      get { return stepName; }
      set { stepName = value; }
    }

    public int Position {
      get { return position; }
      set {
        // Negative values throw before assignment, so the previous position stays in place.
        if (value < 0)
          throw new ArgumentOutOfRangeException("Position", "Der Wert für die Position eines Arbeitsschrittes muss folgender Bedingung genügen: p ≥ 0");
        position = value;
      }
    }

    public Guid WorkflowId {
      get { return workflowId; }
      set { workflowId = value; }
    }

    public Guid Id {
      get { return id; }
      set { id = value; }
    }

    public string Prefix {
      get { return prefix; }
      set { prefix = value; }
    }

    public string Suffix {
      get { return suffix; }
      set { suffix = value; }
    }

    public int AutoCounterStart {
      get { return autoCounterStart; }
      set {
        // Values below 1 throw and leave the stored start unchanged.
        if (value < 1)
          throw new ArgumentOutOfRangeException("AutoCounterStart", "Der Startwert für den automatischen Zähler muss folgender Bedingung genügen: s > 0");
        autoCounterStart = value;
      }
    }

    public int AutoCounterLength {
      get { return autoCounterLength; }
      set {
        // Values below 1 throw and leave the stored length unchanged.
        if (value < 1)
          throw new ArgumentOutOfRangeException("AutoCounterLength", "Der Wert für die Länge des automatischen Zählers muss folgender Bedingung genügen: l > 0");
        autoCounterLength = value;
      }
    }

    public string DataFileFormat {
      get { return dataFileFormat; }
      set { dataFileFormat = value; }
    }

    public string DataFileName {
      get { return dataFileName; }
      set { dataFileName = value; }
    }

    public string DataFilePath {
      // Built from directory, name and format, e.g. directory "C:\d", name "index", format "csv"
      // gives "C:\d\index.csv".
      get { return Path.Combine(dataDirectory, dataFileName + "." + dataFileFormat); }
    }

    public string DataFilePathBackup {
      // Same directory, with a "~" before the name and a fixed ".bak" extension, e.g.
      // "C:\d\~index.bak", whatever DataFileFormat is.
      get { return Path.Combine(dataDirectory, "~" + dataFileName + ".bak"); }
    }

    public string DataDirectory {
      get { return dataDirectory; }
      set { dataDirectory = value; }
    }

    public string DataSeparator {
      get { return dataSeparator; }
      set { dataSeparator = value; }
    }

    public bool SeparateDataFiles {
      get { return separateDataFiles; }
      set { separateDataFiles = value; }
    }

    public string SeparateDataFileFormat {
      get { return separateDataFileFormat; }
      set { separateDataFileFormat = value; }
    }

    public bool GenerateFileNames {
      get { return generateFileNames; }
      set { generateFileNames = value; }
    }

    public string FileNameSeparator {
      get { return fileNameSeparator; }
      set { fileNameSeparator = value; }
    }

    public string OriginalImageFileName {
      // Read-only here; BeginDataEntry and ProcessData refresh it from the file-selection step.
      get { return originalImageFileName; }
    }

    #endregion AutoCompleteValue spezifisch

    #region Properties und Variablen spezifsich für DataEntry

    /// <summary>
    /// Fields with FieldNo 0 stay in this list but are left out of the CSV header and rows.
    /// </summary>
    private List<DataField> dataFields = new List<DataField>();
    private string dataDirectory = string.Empty;
    private string dataFileName = "index";
    private string dataFileFormat = "csv";
    private string dataSeparator = ";";
    private bool separateDataFiles;
    private string separateDataFileFormat = "txt";
    private bool generateFileNames = true;
    private string fileNameSeparator = "-";

    private string prefix = string.Empty;
    private string suffix = string.Empty;
    /// <summary>
    /// Running counter passed to file-name generation; ProcessData raises it by one after each
    /// saved row, and Clone carries its current value over.
    /// </summary>
    private int autoCounter = 1;
    private int autoCounterStart = 1;
    private int autoCounterLength = 3;

    private string originalImageFileName = string.Empty;

    /// <summary>
    /// Exposes the live list, so callers edit this step's fields directly; XML serialization goes
    /// through XmlDataFields instead.
    /// </summary>
    [XmlIgnore]
    public IList<DataField> DataFields {
      get { return dataFields; }
    }

    [XmlArray("DataFields")]
    [XmlArrayItem(typeof(DataField))]
    public DataField[] XmlDataFields {
      get { return dataFields.ToArray(); }
      // On deserialization the whole list is replaced with the array's contents.
      set {
        dataFields.Clear();
        dataFields.AddRange(value);
      }
    }
    #endregion properties

    #region Konstruktoren

    public DataEntry() {
    }

    public DataEntry(Guid workflowId) {
      this.workflowId = workflowId;
    }

    private DataEntry(DataEntry toCopy) {
      CopyFrom(toCopy);
    }

    /// <summary>
    /// The same DataField objects are added, not clones, so a copy and its source share field
    /// instances and their Data.
    /// </summary>
    internal void CopyFrom(DataEntry toCopy) {
      workflowId = toCopy.workflowId;
      id = toCopy.id;
      stepName = toCopy.stepName;
      position = toCopy.position;

      dataFields.Clear();
      for (int i = 0; i < toCopy.dataFields.Count; i++) {
        DataField df = toCopy.dataFields[i];
        dataFields.Add(df);
      }

      dataDirectory = toCopy.dataDirectory;
      dataFileName = toCopy.dataFileName;
      dataFileFormat = toCopy.dataFileFormat;
      dataSeparator = toCopy.dataSeparator;
      separateDataFiles = toCopy.separateDataFiles;
      separateDataFileFormat = toCopy.separateDataFileFormat;
      generateFileNames = toCopy.generateFileNames;
      fileNameSeparator = toCopy.fileNameSeparator;
      prefix = toCopy.prefix;
      suffix = toCopy.suffix;
      autoCounter = toCopy.autoCounter;
      autoCounterStart = toCopy.autoCounterStart;
      autoCounterLength = toCopy.autoCounterLength;

      originalImageFileName = toCopy.originalImageFileName;
    }

    public DataEntry Clone() {
      return new DataEntry(this);
    }

    /// <summary>
    /// Gives the step a new identity inside a new workflow. Each field is re-linked to the new step
    /// id and gets its own new id.
    /// </summary>
    public void NewId(Guid newWorkflowId) {
      workflowId = newWorkflowId;
      id = Guid.NewGuid();

      for (int i = 0; i < dataFields.Count; i++) {
        dataFields[i].NewId(id);
      }
    }

#endregion

    #region Funktionen

    #region Datenspeicherung

    /// <summary>
    /// False tells the workflow that the step does not finish inside Execute; completion comes
    /// through EndDataEntry.
    /// </summary>
    public bool ExecutesSynchronous {
      get { return false; }
    }

    /// <summary>
    /// Needs the file-selection step that belongs to this entry; without it the method throws
    /// before the form is involved.
    /// </summary>
    public void BeginDataEntry() {
      var mainForm = FrmEasyRaster.Instance;
      var template = mainForm.FindWorkStepFileSelection(this);
      if (null == template) {
        throw new InvalidOperationException("DataEntry.BeginDataEntry: Der zur Datenerfassung benötigte Arbeitsschritt [Dateiauswahl] konnte nicht ermittelt werden");
      }
      // The image name is stored before the form starts entry, so auto variables such as "Original
      // Dateiname" resolve during input.
      originalImageFileName = template.ImageFileName;
      mainForm.BeginDataEntry(this);
    }

    /// <summary>
    /// Any result other than Ok is passed on unchanged. Ok triggers saving, and the form is always
    /// told the final result.
    /// </summary>
    public void EndDataEntry(int dataEntryResult) {
      string errorMessage = null;
      if (DataEntryResult.Ok == dataEntryResult) {
        try {
          // A normal return from ProcessData yields Ok. Any exception turns the result into Cancel
          // and hands its message to the form, so a failed save never reports success.
          dataEntryResult = ProcessData() ? DataEntryResult.Ok : DataEntryResult.Cancel;
        } catch (Exception exc) {
          dataEntryResult = DataEntryResult.Cancel;
          errorMessage = exc.Message;
        }
      }
      var mainForm = FrmEasyRaster.Instance;
      mainForm.EndDataEntry(dataEntryResult, errorMessage);
    }

    /// <summary>
    /// Returns Success as soon as entry has started; the saved data depend on the later
    /// EndDataEntry call.
    /// </summary>
    public WorkStepResult Execute() {
      BeginDataEntry();
      return WorkStepResult.Success;
    }

    /// <summary>
    /// Reads the image name again, writes the CSV row and backup, optionally writes a per-image
    /// data file, advances the counter and passes the generated name back to the file-selection
    /// step. Returns true when it completes; failures surface as exceptions.
    /// </summary>
    private bool ProcessData() {
      var mainForm = FrmEasyRaster.Instance;
      var template = mainForm.FindWorkStepFileSelection(this);
      if (null == template) {
        throw new InvalidOperationException("DataEntry.ProcessData: Der zur Datenerfassung benötigte Arbeitsschritt [Dateiauswahl] konnte nicht ermittelt werden");
      }
      originalImageFileName = template.ImageFileName;

      // The row is built before the file is opened, so an exception while building leaves the data
      // file untouched.
      string dataSet = CalcCsvDataSet();

      // Opens in append mode, so each call adds one line at the end of the existing file.
      using (StreamWriter sw = new StreamWriter(DataFilePath, true)) {

        // A header is written only when the file is empty, i.e. on the first row of a new file.
        if (sw.BaseStream.Length == 0) {
          string header = CalcCsvHeader();
          sw.WriteLine(header);
        }
        sw.WriteLine(dataSet);
      }
      // The backup is overwritten after every row, so it always mirrors the data file as last
      // written.
      File.Copy(DataFilePath, DataFilePathBackup, true);

      string generatedImageFileName = string.Empty;
      // If generation gives an empty or whitespace-only name, the original image name without its
      // extension is used instead.
      if (generateFileNames) {
        generatedImageFileName = GenerateFileName();
        if (string.IsNullOrWhiteSpace(generatedImageFileName)) {
          generatedImageFileName = Path.GetFileNameWithoutExtension(originalImageFileName);
        }
      } else {
        generatedImageFileName = Path.GetFileNameWithoutExtension(originalImageFileName);
      }
      if (separateDataFiles) {
        // The name is checked only here, because only here is it used as a file name by this step.
        if (FileUtils.ContainsInvalidFileNameChars(generatedImageFileName)) {
          throw new InvalidOperationException("DataEntry.ProcessData: Der generierte Dateiname enthält ungültige Zeichen: " + generatedImageFileName);
        }
        string generatedDataFileName = generatedImageFileName + "." + separateDataFileFormat;
        string generatedDataFilePath = Path.Combine(dataDirectory, generatedDataFileName);
        // Opens without append, so an existing file of the same name is overwritten with just the
        // current row.
        using (StreamWriter sw = new StreamWriter(generatedDataFilePath)) {
          sw.Write(dataSet);
        }
      }

      // Raised after both files are written, so an exception above leaves the counter unchanged.
      autoCounter++;

      // Tells the file-selection step whether to use the generated name; when generation is off,
      // its previous generated name is cleared.
      if (generateFileNames) {
        template.UseGeneratedImageFileName = true;
        template.GeneratedImageFileName = generatedImageFileName;
      } else {
        template.UseGeneratedImageFileName = false;
        template.GeneratedImageFileName = string.Empty;
      }

      return true;
    }

    public void Reset(bool toRepeat) {
    }

    public void Skip() {
    }

    #endregion Datenspeicherung

    #region Statische Funktionen

    /// <summary>
    /// The position in this array is the auto-variable index. GetAutoVariableValue switches on it,
    /// and DataField.SystemVariable stores it, e.g. 4 = "Original Dateiname", 5 = "Neuer
    /// Dateiname".
    /// </summary>
    private static string[] autoVariableNames = new string[] {
      "Keine",
      "Benutzername",
      "Rechnername",
      "Datum",
      "Original Dateiname",
      "Neuer Dateiname",
      "Letzter Eintrag",
      "Bildgröße [mm]",
      "Bildgröße [pix]",
      "Bildformat DIN",
      "Bildausrichtung",
      "Bildauflösung [dpi]",
      "Dateiformat",
      "Pixelformat",
      "Dateiname ohne Endung"
    };

    /// <summary>
    /// Compares every pair once, so lists with zero or one entry are always unique. Returns false
    /// on the first equal pair.
    /// </summary>
    public static bool CheckForUniqueFieldNo(IList<DataField> theDataFields, bool ignoreFieldNoNull) {
      if (theDataFields == null) {
        throw new ArgumentNullException("theDataFields");
      }
      for (int i = 0; i < theDataFields.Count - 1; i++) {
        int fieldNoI = theDataFields[i].FieldNo;
        for (int k = i + 1; k < theDataFields.Count; k++) {
          int fieldNoK = theDataFields[k].FieldNo;
          // With ignoreFieldNoNull, pairs where either number is 0 are skipped, so several fields
          // may share 0; without it, two zeros count as a duplicate.
          bool check = ignoreFieldNoNull ? ((fieldNoI > 0) && (fieldNoK > 0)) : true;
          if (check) {
            if (fieldNoI == fieldNoK) {
              return false;
            }
          }
        }
      }
      return true;
    }

    /// <summary>
    /// Linear search that stops at the first field with the given number.
    /// </summary>
    public static bool FieldNoExists(IList<DataField> theDataFields, int fieldNo) {
      if (theDataFields == null) {
        throw new ArgumentNullException("theDataFields");
      }
      var exists = false;
      for (int i = 0; i < theDataFields.Count; i++) {
        if (theDataFields[i].FieldNo == fieldNo) {
          exists = true;
          break;
        }
      }
      return exists;
    }

    /// <summary>
    /// Returns the smallest positive number not yet used, e.g. numbers {1, 2, 4} give 3, and an
    /// empty list gives 1.
    /// </summary>
    public static int CalcUniqueFieldNo(IList<DataField> theDataFields) {
      int fieldNo = 1;
      while (FieldNoExists(theDataFields, fieldNo)) {
        fieldNo++;
      }
      return fieldNo;
    }

    /// <summary>
    /// Picks fields with a number above 0 and sorts them by FieldNo ascending. List.Sort is not
    /// stable, so fields sharing a number may come out in either order.
    /// </summary>
    private List<DataField> CalcCsvDataFields() {
      var theDataFields = new List<DataField>();
      for (int i = 0; i < dataFields.Count; i++) {
        if (dataFields[i].FieldNo > 0) {
          theDataFields.Add(dataFields[i]);
        }
      }
      theDataFields.Sort(new DataFieldComparer(DataFieldComparer.CompareBy.FieldNo));
      return theDataFields;
    }

    /// <summary>
    /// Joins the Data values with the separator and no trailing separator, e.g. "a" and "b" with
    /// ";" give "a;b"; no fields give an empty string.
    /// </summary>
    private string CalcCsvDataSet() {
      var sb = new StringBuilder();
      var theDataFields = CalcCsvDataFields();
      for (int i = 0; i < theDataFields.Count; i++) {
        DataField dataField = theDataFields[i];
        if (i < (theDataFields.Count - 1)) {
          sb.Append(dataField.Data + dataSeparator);
        } else {
          sb.Append(dataField.Data);
        }
      }
      return sb.ToString();
    }

    /// <summary>
    /// Uses the same selection and order as CalcCsvDataSet, so each header name sits above its
    /// column.
    /// </summary>
    private string CalcCsvHeader() {
      var sb = new StringBuilder();
      var theDataFields = CalcCsvDataFields();
      for (int i = 0; i < theDataFields.Count; i++) {
        DataField dataField = theDataFields[i];
        if (i < (theDataFields.Count - 1)) {
          sb.Append(dataField.Name + dataSeparator);
        } else {
          sb.Append(dataField.Name);
        }
      }
      return sb.ToString();
    }

    public static int CountAutoVariables {
      get { return autoVariableNames.Length; }
    }

    /// <summary>
    /// An index outside 0..CountAutoVariables-1 throws IndexOutOfRangeException.
    /// </summary>
    public static string GetAutoVariableName(int index) {
      return autoVariableNames[index];
    }

    /// <summary>
    /// Resolves the value for an auto-variable index from the environment, the current image info
    /// on the main form, or this step's file names. Index 0 and unknown indexes give an empty
    /// string.
    /// </summary>
    public string GetAutoVariableValue(int index, DataField dataField) {
      if (null == dataField) {
        throw new ArgumentNullException("dataField");
      }
      var value = string.Empty;
      var mainForm = FrmEasyRaster.Instance;
      switch (index) {
      case 1:
        value = Environment.UserName;
        break;
      case 2:
        value = Environment.MachineName;
        break;
      case 3:
        value = DateTime.Now.ToShortDateString();
        break;
      case 4:
        value = originalImageFileName;
        break;
      case 5:
        // Computes the name that would be generated now, using the current counter and field data,
        // and may throw like GenerateFileName does.
        value = generateFileNames ? GenerateFileName() : Path.GetFileNameWithoutExtension(originalImageFileName);
        break;
      case 6:
        // Returns the field's own current Data, i.e. the last value entered into it.
        value = dataField.Data;
        break;
      case 7:
        // Values come from the image currently loaded in the main form, not from the file recorded
        // in this step.
        value = mainForm.ImageInfo.WidthMM + "x" + mainForm.ImageInfo.HeightMM + " [mm]";
        break;
      case 8:
        value = mainForm.ImageInfo.Width + "x" + mainForm.ImageInfo.Height + " [pix]";
        break;
      case 9:
        value = mainForm.ImageInfo.DinFormat.ToString();
        break;
      case 10:
        value = mainForm.ImageInfo.Alignment.ToString();
        break;
      case 11:
        value = mainForm.ImageInfo.ResolutionX + "x" + mainForm.ImageInfo.ResolutionX + "[dpi]";
        break;
      case 12:
        value = mainForm.ImageInfo.ImageFormat.ToString();
        break;
      case 13:
        value = mainForm.ImageInfo.PixelFormat;
        break;
      case 14:
        value = Path.GetFileNameWithoutExtension(originalImageFileName);
        break;
      case 0:
      default:
        break;
      }
      return value;
    }

    public static bool CanUseToGenerateFileName(DataField dataField) {
      if (null == dataField) {
        throw new ArgumentNullException("dataField");
      }
      // Variable 5 is itself computed by GenerateFileName, so feeding it back into generation
      // would refer to itself.
      return dataField.SystemVariable != 5; // not for "Neuer Dateiname"
    }

    public static bool IsReadOnly(DataField dataField) {
      if (null == dataField) {
        throw new ArgumentNullException("dataField");
      }
      return dataField.SystemVariable == 5; // only for "Neuer Dateiname"
    }

    #endregion

    /// <summary>
    /// Collects the flagged fields in list order, not FieldNo order, and throws if a flagged field
    /// is not allowed. For variable 4 only the name without extension is used.
    /// </summary>
    private string GenerateFileName() {
      var theData = new List<string>(dataFields.Count);
      for (int i = 0; i < dataFields.Count; i++) {
        DataField dataField = dataFields[i];
        if (dataField.UseToGenerateFileName) {
          if (!CanUseToGenerateFileName(dataField)) {
            throw new InvalidOperationException("DataEntry.GenerateFileName: Dieses Datenfeld darf nicht zur Dateinamen-Generierung herangezogen werden: " + dataField.Name);
          }
          if (dataField.SystemVariable == 4) {
            theData.Add(Path.GetFileNameWithoutExtension(dataField.Data));
          } else {
            theData.Add(dataField.Data);
          }
        }
      }

      return GenerateFileName(theData);
    }

    /// <summary>
    /// theData is matched to theDataFields by index, so it needs at least as many entries as there
    /// are fields; variable 4 again loses its extension.
    /// </summary>
    internal string GenerateFileName(List<DataField> theDataFields, List<string> theData) {
      var fieldData = new List<string>(theDataFields.Count);
      for (int i = 0; i < theDataFields.Count; i++) {
        if (theDataFields[i].SystemVariable == 4) {
          fieldData.Add(Path.GetFileNameWithoutExtension(theData[i]));
        } else {
          fieldData.Add(theData[i]);
        }
      }
      return GenerateFileName(fieldData);
    }

    private string GenerateFileName(List<string> fieldData) {
      return GenerateFileName(prefix, suffix, fieldData, autoCounter, autoCounterLength, fileNameSeparator);
    }

    /// <summary>
    /// Joins the non-blank prefix and non-blank fields, each followed by the separator, then adds
    /// the suffix and trims trailing separator characters. Example: prefix "A", fields "x", "",
    /// "y", no suffix, separator "-" gives "A-x-y-", which becomes "A-x-y".
    /// </summary>
    internal static string GenerateFileName(string prefix, string suffix, List<string> fields, int autoCounter, int autoCounterLength, string fileNameSeparator) {
      StringBuilder buf = new StringBuilder();
      if (!string.IsNullOrWhiteSpace(prefix)) {
        buf.Append((prefix + fileNameSeparator));
      }
      for (int i = 0; i < fields.Count; i++) {
        if (!string.IsNullOrWhiteSpace(fields[i])) {
          buf.Append((fields[i] + fileNameSeparator));
        }
      }

      if (!string.IsNullOrWhiteSpace(suffix)) {
        buf.Append(suffix);
      }
      // TrimEnd removes any trailing run of the separator's characters, so a last value ending in
      // such a character, e.g. "y-", also loses it.
      return buf.ToString().TrimEnd(fileNameSeparator.ToCharArray());
    }

    #region Debug

    /// <summary>
    /// Writes each auto-variable name with its value for a dummy field whose Data is "The Data",
    /// one "name = value" line per index.
    /// </summary>
    public void DebugOutAutoVariables(string path) {
      using (StreamWriter sw = new StreamWriter(path)) {
        var df = new DataField();
        df.Data = "The Data";
        for (int i = 0; i < CountAutoVariables; i++) {
          string s1 = DataEntry.GetAutoVariableName(i);
          string s2 = GetAutoVariableValue(i, df);
          sw.WriteLine(s1 + " = " + s2);
        }
      }
    }

    #endregion Debug

    #endregion Funktionen
  }
}

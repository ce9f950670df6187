/*
 * Keeps the list of paper formats and guards additions against a repeated instance, id or name. A
 * format that arrives without an id gets the smallest free positive one. InitDefault fills the
 * list with DIN A0 to A7. The list can be deep-copied and is saved to and loaded from XML through
 * XmlPaperFormats, with a default path from DataStorage.
 */
using System;
using System.Collections.Generic;
using MideNo;
using System.Xml.Serialization;

namespace EasyRaster.WF {
  public class PaperFormats {

    private List<PaperFormat> paperFormats = new List<PaperFormat>();

    public PaperFormats() {
    }

    private PaperFormats(PaperFormats toCopy) {
      CopyFrom(toCopy);
    }

    /// <summary>
    /// Clones each format, so later edits to the copy do not touch the source's formats.
    /// </summary>
    public void CopyFrom(PaperFormats toCopy) {
      if (null == toCopy) {
        throw new ArgumentNullException("toCopy");
      }
      paperFormats.Clear();
      for (int i = 0; i < toCopy.paperFormats.Count; i++) {
        paperFormats.Add(toCopy.paperFormats[i].Clone());
      }
    }

    public PaperFormats Clone() {
      return new PaperFormats(this);
    }

    public void InitDefault() {
      // Clears first, so calling it again resets to exactly the eight DIN formats.
      Clear();

      Add(new PaperFormat(DinFormat.DinA0));
      Add(new PaperFormat(DinFormat.DinA1));
      Add(new PaperFormat(DinFormat.DinA2));
      Add(new PaperFormat(DinFormat.DinA3));
      Add(new PaperFormat(DinFormat.DinA4));
      Add(new PaperFormat(DinFormat.DinA5));
      Add(new PaperFormat(DinFormat.DinA6));
      Add(new PaperFormat(DinFormat.DinA7));
    }

    public int Count {
      get { return paperFormats.Count; }
    }

    // read only indexed accessor property
    public PaperFormat this[int index] {
      // An index outside 0..Count-1 throws ArgumentOutOfRangeException from the list.
      get { return paperFormats[index]; }
    }

    internal void Add(PaperFormat paperFormat) {
      if (null == paperFormat) {
        throw new ArgumentNullException("paperFormat");
      }

      // Checks run in order: same instance, same id, then same name compared case-insensitively;
      // the first match throws and nothing is added.
      if (paperFormats.Contains(paperFormat)) {
        throw new ArgumentException("Dieses Papier-Format ist bereits vorhanden: " + paperFormat.ToString(), "paperFormat");
      }

      if (null != FindPaperFormat(paperFormat.Id)) {
        throw new ArgumentException("Ein Papier-Format mit dieser Identifikations-Nummer ist bereits vorhanden: " + paperFormat.Id.ToString(), "paperFormat");
      }

      if (null != FindPaperFormat(paperFormat.Name)) {
        throw new ArgumentException("Ein Papier-Format mit diesem Namen ist bereits vorhanden: " + paperFormat.Name, "paperFormat");
      }

      // Ids below 1 are replaced with the smallest free positive id before the format is stored.
      if (paperFormat.Id < 1) {
        paperFormat.Id = CalcPaperFormatId();
      }

      paperFormats.Add(paperFormat);
    }

    /// <summary>
    /// Counts up from 1 until no format uses the value, e.g. ids {1, 2, 4} give 3, and {1, 2, 3}
    /// give 4.
    /// </summary>
    private int CalcPaperFormatId() {
      int id = 0;
      bool notFree = true;
      while (notFree) {
        id++;
        notFree = false;
        for (int i = 0; i < paperFormats.Count; i++) {
          if (paperFormats[i].Id == id) {
            notFree = true;
            break;
          }
        }
      }
      return id;
    }

    public void Clear() {
      paperFormats.Clear();
    }

    public PaperFormat FindPaperFormat(int id) {
      PaperFormat paperFormat = null;
      for (int i = 0; i < paperFormats.Count; i++) {
        PaperFormat item = paperFormats[i];
        if (item.Id == id) {
          paperFormat = item;
          break;
        }
      }
      return paperFormat;
    }

    public PaperFormat FindPaperFormat(string name) {
      PaperFormat paperFormat = null;
      for (int i = 0; i < paperFormats.Count; i++) {
        PaperFormat item = paperFormats[i];
        // Case-insensitive, so "dina4" finds "DinA4"; returns the first match, or null if there is
        // none.
        if (0 == string.Compare(item.Name, name, true)) {
          paperFormat = item;
          break;
        }
      }
      return paperFormat;
    }

    public void Remove(PaperFormat paperFormat) {
      // A format that is not in the list is ignored.
      paperFormats.Remove(paperFormat);
    }

    public PaperFormat[] ToArray() {
      return paperFormats.ToArray();
    }

    [XmlArray("ThePaperFormats")]
    [XmlArrayItem(typeof(PaperFormat))]
    public PaperFormat[] XmlPaperFormats {
      get {
        return paperFormats.ToArray();
      }
      set {
        // Deserialization fills the list directly, bypassing the duplicate checks and id
        // assignment in Add.
        paperFormats.Clear();
        paperFormats.AddRange(value);
      }
    }

    /// <summary>
    /// Deserialization restores the list through XmlPaperFormats.
    /// </summary>
    public static PaperFormats LoadFromXml(string path) {
      return ObjectXmlSerializer.Load<PaperFormats>(path);
    }

    public static PaperFormats LoadFromXml() {
      // Uses the default storage path from DataStorage.
      return LoadFromXml(DataStorage.PathPaperFormats);
    }

    public void SaveToXml(string path) {
      ObjectXmlSerializer.Save<PaperFormats>(this, path);
    }

    public void SaveToXml() {
      SaveToXml(DataStorage.PathPaperFormats);
    }
  }
}

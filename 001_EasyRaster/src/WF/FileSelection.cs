/*
 * Runs a workflow step that picks image files, loads each one into the shared main window, and on
 * the next call saves the image loaded before to one or two target directories and/or moves its
 * source file. Execute is called repeatedly, and executeCount indexes imageFilePaths: each call
 * first finishes the image from the previous call, unless Skip marked it, then loads the next one.
 * Single mode asks for one file and Directory mode for several. Spooler mode watches the source
 * directory and waits in a modal form for new files, renaming moved files as prefix plus counter.
 * Reset either steps back one file to reload it or clears the list for a new run.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.IO;

using Leadtools;

using MideNo;
using EasyRaster.UI;

namespace EasyRaster.WF {
    /// <summary>
    /// Marked for binary serialization; the watcher and the waiting form are excluded below, so a
    /// deserialized step starts without them and creates a watcher on its first Spooler call.
    /// </summary>
    [Serializable()]
    public class FileSelection : WorkStepBase, IWorkStep, IDisposable {

        public int TypeId {
            get {
                // A fixed constant from WorkSteps, so every instance reports the same type id.
                return WorkSteps.TypeIdFileSelection;
            }
        }

        public string StepName {
            get {
                return stepName;
            }
            set {
                this.stepName = value;
            }
        }

        public int Position {
            get {
                return position;
            }
            set {
                // Zero is accepted; only negative positions throw.
                if (value < 0)
                {
                    throw new ArgumentOutOfRangeException("Position", "Der Wert für die Position eines Arbeitsschrittes muss folgender Bedingung genügen: p ≥ 0");
                }
                this.position = value;
            }
        }

        public Guid WorkflowId {
            get {
                return workflowId;
            }
            set {
                workflowId = value;
            }
        }

        public Guid Id {
            get {
                return id;
            }
            set {
                id = value;
            }
        }

        public ImageFileSelectMode ImageFileSelectMode {
            get {
                return imageFileSelectMode;
            }
            set {
                imageFileSelectMode = value;
            }
        }

        public string ImageFileName {
            get {
                // Execute increments executeCount at the end of every call, so executeCount - 1 is
                // the index of the file handled by the most recent Execute; before the first call
                // this returns an empty string.
                if (executeCount > 0) {
                    return Path.GetFileName(imageFilePaths[executeCount - 1]);
                }
                return string.Empty;
            }
        }

        /// <summary>
        /// Returns the full path for the same index that ImageFileName uses.
        /// </summary>
        public string ImageFilePath {
            get {
                if (executeCount > 0) {
                    return imageFilePaths[executeCount - 1];
                }
                return string.Empty;
            }
        }

        /// <summary>
        /// Not written by XmlSerializer, so a loaded step starts with the initializer values: an
        /// empty name and the flag off.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string GeneratedImageFileName {
            get {
                return generatedImageFileName;
            }
            set {
                // Names with characters that FileUtils reports as invalid are rejected, since the
                // value becomes part of a saved file name.
                if (FileUtils.ContainsInvalidFileNameChars(value))
                {
                    throw new ArgumentException("GeneratedImageFileName", "Der Dateiname enthält unzulässige Zeichen");
                }
                this.generatedImageFileName = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool UseGeneratedImageFileName {
            get {
                return useGeneratedImageFileName;
            }
            set {
                useGeneratedImageFileName = value;
            }
        }

        public string MoveToDirectory {
            get {
                return moveToDirectory;
            }
            set {
                moveToDirectory = value;
            }
        }

        public string SourceDirectory {
            get {
                return sourceDirectory;
            }
            set {
                sourceDirectory = value;
            }
        }

        public string TargetDirectory {
            get {
                return targetDirectory;
            }
            set {
                targetDirectory = value;
            }
        }

        /// <summary>
        /// Cast to RasterImageFormat in SaveImage; the Unknown value keeps the extension of the
        /// computed path, while any other value replaces it.
        /// </summary>
        public int Format {
            get {
                return format;
            }
            set {
                format = value;
            }
        }

        /// <summary>
        /// TargetDirectory2, Format2 and Quality2 are read only when MultipleTargetDirectories is
        /// set.
        /// </summary>
        public string TargetDirectory2 {
            get {
                return targetDirectory2;
            }
            set {
                targetDirectory2 = value;
            }
        }

        public int Format2 {
            get {
                return format2;
            }
            set {
                format2 = value;
            }
        }

        public bool OverwriteFiles {
            get {
                return overwriteFiles;
            }
            set {
                overwriteFiles = value;
            }
        }

        /// <summary>
        /// MoveImageFile may set this to true after the user agrees once, so later collisions in
        /// the same instance are overwritten without another prompt.
        /// </summary>
        public bool OverwriteMovedFiles {
            get {
                return overwriteMovedFiles;
            }
            set {
                overwriteMovedFiles = value;
            }
        }

        public bool MultipleTargetDirectories {
            get {
                return multipleTargetDirectories;
            }
            set {
                multipleTargetDirectories = value;
            }
        }

        public bool Controlling {
            get {
                return controlling;
            }
            set {
                controlling = value;
            }
        }

        public string Prefix {
            get {
                return prefix;
            }
            set {
                if (FileUtils.ContainsInvalidFileNameChars(value))
                {
                    throw new ArgumentException("Prefix", "Das Präfix enthält unzulässige Zeichen");
                }
                this.prefix = value;
            }
        }

        /// <summary>
        /// The lowest number Spooler mode gives a moved file; values of zero or less throw.
        /// </summary>
        public int CounterStart {
            get {
                return counterStart;
            }
            set {
                if (value <= 0)
                {
                    throw new ArgumentOutOfRangeException("Counter", "Der Startwert für den Zähler muss folgender Bedingung genügen: z > 0");
                }
                this.counterStart = value;
            }
        }

        public int Quality {
            get {
                return quality;
            }
            set {
                // Both ends, 0 and 100, are accepted; the value is copied into
                // ImageSaveOptions.Quality just before the first-target save.
                if (value < 0 || value > 100)
                {
                    throw new ArgumentOutOfRangeException("Quality", "Der Wert für die Qualität eines zu speichernden Bildes muss folgender Bedingung genügen: q e [1, 100]");
                }
                this.quality = value;
            }
        }

        public int Quality2 {
            get {
                return quality2;
            }
            set {
                if (value < 0 || value > 100)
                {
                    throw new ArgumentOutOfRangeException("Quality2", "Der Wert für die Qualität eines zu speichernden Bildes muss folgender Bedingung genügen: q e [1, 100]");
                }
                this.quality2 = value;
            }
        }

        /// <summary>
        /// When true, only the first-target save is skipped; the second-target save and the moves
        /// still run.
        /// </summary>
        internal bool SuppressFileSave {
            get {
                return suppressFileSave;
            }
            set {
                suppressFileSave = value;
            }
        }

        /// <summary>
        /// Stays Guid.Empty unless the workflow constructor or NewId sets it.
        /// </summary>
        private Guid workflowId = Guid.Empty;
        private Guid id = Guid.NewGuid();
        private string stepName = "Dateien auswählen";
        private int position;
        /// <summary>
        /// Files in processing order; the dialogs fill it, Spooler mode appends to it, and only
        /// Reset(false) clears it.
        /// </summary>
        private List<string> imageFilePaths = new List<string>();
        /// <summary>
        /// Counts Execute calls since the last full reset and equals the index of the next file to
        /// load.
        /// </summary>
        private int executeCount;
        /// <summary>
        /// Set by Reset(true) and cleared by the next Execute, which then reloads the current file
        /// without saving or moving anything.
        /// </summary>
        private bool reExecute;
        /// <summary>
        /// Set by Skip and cleared by the next Execute after it has left out saving.
        /// </summary>
        private bool skipped;
        private string generatedImageFileName = string.Empty;
        private bool useGeneratedImageFileName;
        private string sourceDirectory = string.Empty;
        private string targetDirectory = string.Empty;
        private int format;
        private int quality = 100;
        private string targetDirectory2 = string.Empty;
        private int format2;
        private int quality2 = 100;
        private bool overwriteFiles = true;
        private bool multipleTargetDirectories;
        private bool overwriteMovedFiles;
        private ImageFileSelectMode imageFileSelectMode = ImageFileSelectMode.Directory;
        private int counterStart = 1;
        private string prefix = string.Empty;
        private string moveToDirectory = string.Empty;
        /// <summary>
        /// Matches every name; supported image types are checked by extension in the scan and in
        /// the watcher handler.
        /// </summary>
        private string imageFilePattern = "*.*";
        private bool controlling;

        [NonSerialized] // muss für die Serialisierung mit BinaryFormatter markiert werden
        private FileSystemWatcher fileSystemWatcher;

        [NonSerialized] // muss für die Serialisierung mit BinaryFormatter markiert werden
        private FrmSpooler frmSpooler;

        private bool disposed;
        private bool suppressFileSave;

        /// <summary>
        /// Public parameterless constructor, which XmlSerializer requires; workflowId stays empty.
        /// </summary>
        public FileSelection() {
        }

        public FileSelection(Guid workflowId) {
            this.workflowId = workflowId;
        }

        /// <summary>
        /// The finalizer passes false, so only the disposed flag is set and no managed objects are
        /// touched on the finalizer thread.
        /// </summary>
        ~ FileSelection() {
            Dispose(false);
        }

        /// <summary>
        /// The disposed flag makes repeat calls no-ops; the watcher and form are released only on
        /// the explicit Dispose path.
        /// </summary>
        protected virtual void Dispose(bool disposing) {
            if (!disposed)
            {
                if (disposing)
                {
                    if (fileSystemWatcher != null)
                    {
                        fileSystemWatcher.Dispose();
                        fileSystemWatcher = null;
                    }
                    if (frmSpooler != null)
                    {
                        frmSpooler.Dispose();
                        frmSpooler = null;
                    }
                }
                disposed = true;
            }
        }

        public void Dispose() {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Gives the step a new owner workflow and a fresh id of its own.
        /// </summary>
        public void NewId(Guid newWorkflowId) {
            workflowId = newWorkflowId;
            id = Guid.NewGuid();
        }

        #region IWorkStep Members

        /// <summary>
        /// Execute blocks until it has a result, including the modal wait of Spooler mode.
        /// </summary>
        public bool ExecutesSynchronous {
            get {
                return true;
            }
        }

        /// <summary>
        /// Returns Success when an image is loaded for the following steps and Done when nothing
        /// more is loaded; each call finishes the previous image before loading the next.
        /// </summary>
        public WorkStepResult Execute() {

            bool done = false;

            FrmEasyRaster easyRaster = FrmEasyRaster.Instance;

            switch (imageFileSelectMode)
            {
                case ImageFileSelectMode.Single:

                    if (!reExecute)
                    {
                        // First call: the dialog fills imageFilePaths with a single file and it is
                        // loaded at index 0; the finishing block below is skipped because
                        // executeCount is still 0.
                        if (executeCount == 0)
                        {
                            done = RequestImageFileToLoad(easyRaster, imageFilePaths, sourceDirectory, false);
                            if (done)
                            {
                                done = LoadImage(easyRaster, imageFilePaths[executeCount]);
                            }
                        }
                        // Second call: the image is finished, done stays false, and the step
                        // returns Done; e.g. executeCount 1 saves and moves paths[0], then becomes
                        // 2.
                        if (executeCount > 0)
                        {
                            if (!skipped)
                            {
                                // das zuletzt geladene Bild zumindest sicher entweder speichern oder verschieben

                                string fileName = useGeneratedImageFileName ? generatedImageFileName : Path.GetFileName(imageFilePaths[executeCount - 1]);
                                if (useGeneratedImageFileName)
                                {
                                    fileName += Path.GetExtension(imageFilePaths[executeCount - 1]);
                                }

                                if (!string.IsNullOrWhiteSpace(targetDirectory) && !suppressFileSave)
                                {
                                    // Bild speichern
                                    easyRaster.ImageSaveOptions.Quality = quality;
                                    string path = Path.Combine(targetDirectory, fileName);
                                    SaveImage(easyRaster, path, format, overwriteFiles);
                                }
                                // Unlike the first save, this one is not gated by SuppressFileSave
                                // or by an empty directory check.
                                if (multipleTargetDirectories)
                                {
                                    // Bild speichern
                                    easyRaster.ImageSaveOptions.Quality = quality2;
                                    string path = Path.Combine(targetDirectory2, fileName);
                                    SaveImage(easyRaster, path, format2, overwriteFiles);
                                }
                                if (!string.IsNullOrWhiteSpace(moveToDirectory))
                                {
                                    // Quell-Bilddatei verschieben
                                    string sourcePath = imageFilePaths[executeCount - 1];
                                    string moveToPath = Path.Combine(moveToDirectory, Path.GetFileName(sourcePath));
                                    MoveImageFile(easyRaster, sourcePath, moveToPath);
                                }
                            }
                            else
                            {
                                // A skipped image is neither saved nor moved, and the flag is
                                // consumed here.
                                skipped = false;
                            }
                            // Closed whether or not it was skipped, so the next load starts from
                            // an empty window.
                            CloseImage(easyRaster);
                        }
                    }
                    else
                    {
                        // erneutes Ausführen. Von einem nachfolgenden Arbeitsschritt verlangt.
                        reExecute = false;
                        CloseImage(easyRaster);
                        done = LoadImage(easyRaster, imageFilePaths[executeCount]);
                    }
                    break;
                //-----------------------------------------------
                case ImageFileSelectMode.Directory:

                    if (!reExecute)
                    {
                        if (executeCount == 0)
                        {
                            // Multi-select dialog; if it succeeds, paths[0] is loaded at the
                            // shared load step below, since executeCount is still 0.
                            done = RequestImageFileToLoad(easyRaster, imageFilePaths, sourceDirectory, true);
                        }
                        if (executeCount > 0)
                        {
                            if (!skipped)
                            {
                                // das zuletzt geladene Bild zumindest sicher entweder speichern oder verschieben

                                string fileName = useGeneratedImageFileName ? generatedImageFileName : Path.GetFileName(imageFilePaths[executeCount - 1]);
                                if (useGeneratedImageFileName)
                                {
                                    fileName += Path.GetExtension(imageFilePaths[executeCount - 1]);
                                }
                                
                                if (!string.IsNullOrWhiteSpace(targetDirectory) && !suppressFileSave)
                                {
                                    // Bild speichern
                                    easyRaster.ImageSaveOptions.Quality = quality;
                                    string path = Path.Combine(targetDirectory, fileName);
                                    SaveImage(easyRaster, path, format, overwriteFiles);
                                }
                                if (multipleTargetDirectories)
                                {
                                    // Bild speichern
                                    easyRaster.ImageSaveOptions.Quality = quality2;
                                    string path = Path.Combine(targetDirectory2, fileName);
                                    SaveImage(easyRaster, path, format2, overwriteFiles);
                                }
                                if (!string.IsNullOrWhiteSpace(moveToDirectory))
                                {
                                    // Quell-Bilddatei verschieben
                                    string sourcePath = imageFilePaths[executeCount - 1];
                                    string moveToPath = Path.Combine(moveToDirectory, Path.GetFileName(sourcePath));
                                    MoveImageFile(easyRaster, sourcePath, moveToPath);
                                }
                            }
                            else
                            {
                                skipped = false;
                            }
                            CloseImage(easyRaster);
                            // With three files, calls 2 and 3 finish paths[0] and paths[1] and
                            // load the next file; call 4 finishes paths[2], finds 3 < 3 false, and
                            // returns Done.
                            done = (executeCount < imageFilePaths.Count);
                        }
                    }
                    else
                    {
                        // erneutes Ausführen. Von einem nachfolgenden Arbeitsschritt verlangt.
                        reExecute = false;
                        CloseImage(easyRaster);
                        // The index restored by Reset still points inside the list, so the same
                        // file is reloaded below.
                        done = (executeCount < imageFilePaths.Count);
                    }
                    if (done)
                    {
                        done = LoadImage(easyRaster, imageFilePaths[executeCount]);
                    }
                    break;
                //-----------------------------------------------
                case ImageFileSelectMode.Spooler:

                    if (!reExecute)
                    {
                        // The first Spooler call has nothing to finish; it goes straight to
                        // watching and scanning.
                        if (executeCount > 0)
                        {
                            // das zuletzt geladene Bild verschieben und zumindest sicher entweder speichern oder verschieben

                            string sourcePath = imageFilePaths[executeCount - 1];
                            string sourceFileName = Path.GetFileName(sourcePath);
                            string extension = Path.GetExtension(sourceFileName);
                            // Turns ".tif" into "*tif", so only files in moveToDirectory with the
                            // same extension are counted.
                            string generatedPattern = extension.Replace('.', '*');

                            // With prefix "img", CounterStart 1 and an existing "img7.tif", the
                            // maximum is 7 and the new name is "img8.tif"; with no match, or a
                            // maximum below CounterStart (say 3 against 10), CounterStart is used.
                            int maxValue = FindCounterMaxValue(moveToDirectory, generatedPattern, prefix);
                            if (maxValue > 0)
                            {
                                if (maxValue < counterStart)
                                {
                                    maxValue = counterStart;
                                }
                                else
                                {
                                    maxValue++;
                                }
                            }
                            else
                            {
                                maxValue = counterStart;
                            }
                            string generatedFileName =  prefix + maxValue.ToString() + extension;
                            string moveToPath = Path.Combine(moveToDirectory, generatedFileName);
                            // The move happens before the skipped check, so a skipped spooled file
                            // still leaves the source directory under its new name.
                            MoveImageFile(easyRaster, sourcePath, moveToPath);

                            if (!skipped)
                            {
                                // By default, saved copies take the same numbered name as the
                                // moved file.
                                string fileName = useGeneratedImageFileName ? generatedImageFileName : generatedFileName;
                                if (useGeneratedImageFileName)
                                {
                                    fileName += Path.GetExtension(imageFilePaths[executeCount - 1]);
                                }

                                if (!string.IsNullOrWhiteSpace(targetDirectory) && !suppressFileSave)
                                {
                                    // Bild speichern
                                    easyRaster.ImageSaveOptions.Quality = quality;
                                    string path = Path.Combine(targetDirectory, fileName);
                                    SaveImage(easyRaster, path, format, overwriteFiles);
                                }
                                if (multipleTargetDirectories)
                                {
                                    // Bild speichern
                                    easyRaster.ImageSaveOptions.Quality = quality2;
                                    string path = Path.Combine(targetDirectory2, fileName);
                                    SaveImage(easyRaster, path, format2, overwriteFiles);
                                }                            
                            }
                            else
                            {
                                skipped = false;
                            }

                            CloseImage(easyRaster);
                        }
                    }
                    else
                    {
                        // erneutes Ausführen. Von einem nachfolgenden Arbeitsschritt verlangt.
                        reExecute = false;
                        // After a repeat request, executeCount is restored, so the check below is
                        // true and the same file is reloaded.
                        CloseImage(easyRaster);
                    }
                    // Created on the first Spooler call and again after DoneFileSystemWatcher has
                    // released it at the end of a run.
                    if (fileSystemWatcher == null)
                    {
                        InitFileSystemWatcher();
                    }
                    // Files are looked for in order: paths already listed, a fresh directory scan,
                    // then a modal wait for a new file, followed by a rescan to add it.
                    done = (executeCount < imageFilePaths.Count);
                    if (!done) {
                        done = SeekNewImageFiles();
                        if (!done) {
                            done = WaitForNewImageFiles();
                            if (done) {
                                done = SeekNewImageFiles();
                            }
                        }
                    }
                    if (done) {
                        done = LoadImage(easyRaster, imageFilePaths[executeCount]);
                    }
                    // When nothing could be loaded, the watcher is released so no events arrive
                    // after the run ends.
                    if (!done) {
                        DoneFileSystemWatcher(); 
                    }
                    break;
            }
            // Incremented on every path, including failed loads and a cancelled dialog, which
            // keeps the executeCount - 1 indexing used above.
            executeCount++;
            if (done) {
                return WorkStepResult.Success;
            }
            return WorkStepResult.Done;
        }

        #endregion

        /// <summary>
        /// Matches the prefix case-insensitively and parses the rest of the name as an integer; for
        /// prefix "Img", the files "img12.tif", "IMG3.tif" and "imgA.tif" give 12, and a result of
        /// 0 means no match.
        /// </summary>
        private static int FindCounterMaxValue(string directory, string pattern, string prefix)
        {
            int maxValue = 0;
            string lowerPrefix = prefix.ToLower();
            foreach (string p in Directory.GetFiles(directory, pattern))
            {
                string fileName = Path.GetFileNameWithoutExtension(p).ToLower();
                if (fileName.StartsWith(lowerPrefix))
                {
                    string s = fileName.Remove(0, prefix.Length);
                    int val;
                    if (int.TryParse(s, out val))
                    {
                        if (val > maxValue)
                        {
                            maxValue = val;
                        }
                    }
                }
            }
            return maxValue;
        }

        /// <summary>
        /// Called from the watcher's thread; Invoke re-enters this method on the form's UI thread,
        /// where setting OK ends ShowDialog in WaitForNewImageFiles with OK. When no form is
        /// waiting, the event is ignored.
        /// </summary>
        private void EndWaitForNewImageFiles() {
            if (frmSpooler != null) {
                if (frmSpooler.InvokeRequired) {
                    frmSpooler.Invoke(new EndWaitForNewImageFiles_CallBack(EndWaitForNewImageFiles));
                }
                else {
                    frmSpooler.DialogResult = DialogResult.OK;
                    frmSpooler.Close();
                    frmSpooler.Dispose();
                    frmSpooler = null;
                }
            }
        }

        /// <summary>
        /// Blocks in a modal dialog until a supported file appears (OK) or the user cancels; on OK
        /// the form has already been disposed by EndWaitForNewImageFiles.
        /// </summary>
        private bool WaitForNewImageFiles()
        {
            FrmSpooler form = new FrmSpooler();
            // The handle is created before the field is set, so the watcher thread always marshals.
            IntPtr handle = form.Handle;
            frmSpooler = form;
            DialogResult dialogResult = frmSpooler.ShowDialog();
            if (dialogResult == DialogResult.Cancel)
            {
                frmSpooler.Dispose();
                frmSpooler = null;
            }
            return (dialogResult == DialogResult.OK);
        }

        /// <summary>
        /// Watches only the source directory itself, without subdirectories, and only for created
        /// files.
        /// </summary>
        private void InitFileSystemWatcher()
        {
            fileSystemWatcher = new FileSystemWatcher(sourceDirectory, imageFilePattern);
            fileSystemWatcher.IncludeSubdirectories = false;
            fileSystemWatcher.Created += new FileSystemEventHandler(fileSystemWatcher_Created);
            fileSystemWatcher.EnableRaisingEvents = true;
        }

        private void DoneFileSystemWatcher() { 
            if (fileSystemWatcher != null) {
                fileSystemWatcher.Dispose();
                fileSystemWatcher = null;
            }
        }

        /// <summary>
        /// Runs on a watcher thread; files of unsupported types do not end the wait, so the dialog
        /// keeps waiting.
        /// </summary>
        private void fileSystemWatcher_Created(object sender, FileSystemEventArgs e)
        {
            string extension = Path.GetExtension(e.FullPath);
            if (ImageFiles.IsSupportedImageFileType(extension))
            {
                EndWaitForNewImageFiles();
            }
        }

        /// <summary>
        /// Appends supported files not already listed, in the order GetFiles returns them; because
        /// paths stay listed until Reset(false), each file is picked up once per run.
        /// </summary>
        private bool SeekNewImageFiles() {
            bool foundNewFiles = false;
            string[] paths = Directory.GetFiles(sourceDirectory, imageFilePattern);
            for (int i = 0; i < paths.Length; i++)
            {
                string extension = Path.GetExtension(paths[i]);
                if (ImageFiles.IsSupportedImageFileType(extension) && !FileUtils.ContainsPath(imageFilePaths, paths[i]))
                {
                    imageFilePaths.Add(paths[i]);
                    foundNewFiles = true;
                }
            }
            return foundNewFiles;
        }

        /// <summary>
        /// When the target exists and overwriting has not been allowed, the user is asked and the
        /// answer is stored; a refusal leaves the source in place and returns false. The delete
        /// comes first because File.Move does not replace an existing file.
        /// </summary>
        private bool MoveImageFile(FrmEasyRaster easyRaster, string sourcePath, string moveToPath)
        {
            bool done = false;
            if (File.Exists(moveToPath))
            {
                if (!overwriteMovedFiles)
                {
                    overwriteMovedFiles = easyRaster.FileRequestOverwrite(moveToPath);
                }
                if (overwriteMovedFiles)
                {
                    // Bild unter dem neuen Namen (aus dem Zähler generiert) speichern

                    File.Delete(moveToPath);
                    File.Move(sourcePath, moveToPath);
                    done = true;
                }
            }
            else
            {
                // Bild unter dem neuen Namen (aus dem Zähler generiert) speichern

                File.Move(sourcePath, moveToPath);
                done = true;
            }
            return done;
        }

        private static void CloseImage(FrmEasyRaster easyRaster)
        {
            easyRaster.FileCloseImage();
        }

        private static bool LoadImage(FrmEasyRaster easyRaster, string path)
        {
            return easyRaster.FileLoadImage(path);
        }

        /// <summary>
        /// Unknown saves at the path as given, with no explicit format; any other format saves at
        /// the path with the format's own extension, e.g. "a.tif" becomes "a" plus that extension.
        /// When overwrite is true, the existing file is replaced without a prompt.
        /// </summary>
        private static bool SaveImage(FrmEasyRaster easyRaster, string path, int imageFormat, bool overwrite)
        {
            bool done = false;
            RasterImageFormat templateImageFormat = (RasterImageFormat)imageFormat;
            if (templateImageFormat == RasterImageFormat.Unknown)
            {
                if (File.Exists(path))
                {
                    bool doSave = overwrite ? true : easyRaster.FileRequestOverwrite(path);
                    if (doSave)
                    {
                        done = easyRaster.FileSaveImage(path);
                    }
                }
                else
                {
                    done = easyRaster.FileSaveImage(path);
                }
            }
            else
            {
                // falls vorhanden, die Dateiendung wie durch das Bildformat der Bildvorlage vorgegeben ändern
                string extension = FrmEasyRaster.GetFileExtension(templateImageFormat);
                string newPath = Path.ChangeExtension(path, extension);
                if (File.Exists(newPath))
                {
                    bool doSave = overwrite ? true : easyRaster.FileRequestOverwrite(newPath);
                    if (doSave)
                    {
                        done = easyRaster.FileSaveImage(newPath, templateImageFormat);
                    }
                }
                else
                {
                    done = easyRaster.FileSaveImage(newPath, templateImageFormat);
                }
            }

            return done;
        }

        /// <summary>
        /// The main window's open dialog adds the chosen files to the given list and returns
        /// whether the user confirmed.
        /// </summary>
        private static bool RequestImageFileToLoad(FrmEasyRaster easyRaster, List<string> paths, string initialDirectory, bool multiSelect)
        {
            return easyRaster.FileRequestImageFileToLoad(paths, initialDirectory, multiSelect);
        }

        /// <summary>
        /// toRepeat steps back one file and sets reExecute, so the next Execute reloads it without
        /// finishing it; otherwise the list and counter are cleared for a new run. The skipped flag
        /// is left as it is in both cases.
        /// </summary>
        public void Reset(bool toRepeat) {
            if (toRepeat)
            {
                if (executeCount > 0)
                {
                    executeCount--;
                }
                reExecute = true;
            }
            else
            {
                executeCount = 0;
                imageFilePaths.Clear();
                reExecute = false;
            }
        }

        /// <summary>
        /// The next Execute will not save the current image; in Single and Directory mode it is not
        /// moved either, but in Spooler mode the move still happens.
        /// </summary>
        public void Skip() {
            skipped = true;
        }

        /// <summary>
        /// Lets EndWaitForNewImageFiles pass itself to Control.Invoke.
        /// </summary>
        private delegate void EndWaitForNewImageFiles_CallBack();

    }
}

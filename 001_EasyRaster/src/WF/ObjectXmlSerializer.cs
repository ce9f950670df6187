using System;
using System.Linq;
using System.Xml.Serialization;
using System.IO;
using System.Threading;

namespace EasyRaster.WF
{
    /// <summary>
    /// Object XML Serializer
    /// </summary>
    public static class ObjectXmlSerializer
    {
        #region Öffnen Datei

        
        /// <summary>
        /// Waits for a file to become available.
        /// </summary>
        /// <param name="path">File path to wait for.</param>
        /// <param name="fileAccess">FileAccess to use.</param>
        /// <returns>Opened FileStream.</returns>
        private static FileStream OpenFile(string path, FileAccess fileAccess)
        {
            // Blocks until the file can be opened. An IOException such as a sharing violation
            // makes it wait for a change event on that file, at most one second, and try again.
            // Other exceptions propagate. It retries until the file opens.
            FileStream result = null;
            using (AutoResetEvent fileAvailableEvent = new AutoResetEvent(false))
            {
                while (true)
                {
                    try
                    {
                        switch (fileAccess)
                        {
                            case FileAccess.Read:
                                // The file is shared for reading, so several loads can run at once
                                // while writers are kept out.
                                result = System.IO.File.Open(path, FileMode.Open, FileAccess.Read, FileShare.Read);
                                break;

                            case FileAccess.Write:
                                // Create truncates an existing file. FileShare.None keeps readers
                                // and other writers out until the stream is closed.
                                result = System.IO.File.Open(path, FileMode.Create, FileAccess.Write, FileShare.None);
                                break;

                            case FileAccess.ReadWrite:
                                result = System.IO.File.Open(path, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None);
                                break;
                        }
                    }
                    catch (IOException)
                    {
                        // The watcher covers the file's directory, because events can only be
                        // filtered by name in the handler.
                        using (FileSystemWatcher watcher = new FileSystemWatcher(System.IO.Path.GetDirectoryName(path)))
                        {
                            watcher.EnableRaisingEvents = true;
                            watcher.Changed += new FileSystemEventHandler((o, e) =>
                            {
                                // Both paths are made absolute, so a relative path still matches
                                // the event's full path. The string comparison is case-sensitive.
                                if (System.IO.Path.GetFullPath(e.FullPath) == System.IO.Path.GetFullPath(path))
                                {
                                    fileAvailableEvent.Set();
                                }
                            });

                            // Blocks the calling thread until a Changed event for this file
                            // arrives or one second passes, then tries to open it again.
                            fileAvailableEvent.WaitOne(1000);
                        }
                        continue;
                    }
                    break;
                }

            }

            return result;
        }

        #endregion // Öffnen Datei

        #region Load/Save with parms path with uses file system

        /// <summary>
        /// Loads the file at given path.
        /// </summary>
        /// <typeparam name="T">Object type to (de-)serialize.</typeparam>
        /// <param name="path">Path of the file to load.</param>
        /// <returns>Deserialized object of given type.</returns>
        public static T Load<T>(string path)
        {
            // A missing file fails at once. FileNotFoundException is an IOException, so without
            // this check OpenFile would treat the file as busy and wait.
            if (!System.IO.File.Exists(path)) throw new FileNotFoundException("Die Datei existiert nicht: " + path);

            // block file while reading object
            using (FileStream fs = OpenFile(path, FileAccess.Read))
            {
                return Load<T>(fs);
            }
        }

        /// <summary>
        /// Loads the file at given path.
        /// </summary>
        /// <typeparam name="T">Object type to (de-)serialize.</typeparam>
        /// <param name="path">Path of the file to load.</param>
        /// <returns>Deserialized object of given type.</returns>
        public static T Load<T>(string path, Type[] extraTypes)
        {
            if (!System.IO.File.Exists(path)) throw new FileNotFoundException("Die Datei existiert nicht: " + path);

            // block file while reading object
            using (FileStream fs = OpenFile(path, FileAccess.Read))
            {
                return Load<T>(fs, extraTypes);
            }
        }
        
        /// <summary>
        /// Saves the file at given path.
        /// </summary>
        /// <typeparam name="T">Object type to (de-)serialize.</typeparam>
        /// <param name="path">Path of the file to save.</param>
        public static void Save<T>(T item, string path)
        {
            // A missing directory fails at once. DirectoryNotFoundException is an IOException, so
            // OpenFile would otherwise wait on it.
            if (!System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(path))) throw new DirectoryNotFoundException("Der Pfad existiert nicht: " + path);

            // block file while writing object
            using (FileStream fs = OpenFile(path, FileAccess.Write))
            {
                Save(item, fs);
            }
        }

        /// <summary>
        /// Saves the file at given path.
        /// </summary>
        /// <typeparam name="T">Object type to (de-)serialize.</typeparam>
        /// <param name="path">Path of the file to save.</param>
        public static void Save<T>(T item, string path, Type[] extraTypes)
        {
            if (!System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(path))) throw new DirectoryNotFoundException("Der Pfad existiert nicht: " + path);

            // block file while writing object
            using (FileStream fs = OpenFile(path, FileAccess.Write))
            {
                Save(item, fs, extraTypes);
            }
        }

        #endregion
       
        #region Load/Save with Stream

        /// <summary>
        /// Load data from given Stream.
        /// </summary>
        /// <typeparam name="T">Object type to (de-)serialize.</typeparam>
        /// <param name="stream">Stream to read from.</param>
        /// <returns>Deserialized object of given type.</returns>
        private static T Load<T>(Stream stream)
        {

            // With no extra types, only T and the types reachable from it are known to the
            // serializer.
            XmlSerializer ser = CreateXmlSerializer<T>(null);
            return (T)ser.Deserialize(stream);
        }

        /// <summary>
        /// Save data to given Stream.
        /// </summary>
        /// <typeparam name="T">Object type to (de-)serialize.</typeparam>
        /// <param name="stream">Stream to save to.</param>
        private static void Save<T>(T item, Stream stream)
        {
            XmlSerializer ser = CreateXmlSerializer<T>(null);
            ser.Serialize(stream, item);
        }

        /// <summary>
        /// Load data from given Stream.
        /// </summary>
        /// <typeparam name="T">Object type to (de-)serialize.</typeparam>
        /// <param name="stream">Stream to read from.</param>
        /// <returns>Deserialized object of given type.</returns>
        private static T Load<T>(Stream stream, Type[] extraTypes)
        {

            XmlSerializer ser = CreateXmlSerializer<T>(extraTypes);
            return (T)ser.Deserialize(stream);
        }

        /// <summary>
        /// Save data to given Stream.
        /// </summary>
        /// <typeparam name="T">Object type to (de-)serialize.</typeparam>
        /// <param name="stream">Stream to save to.</param>
        private static void Save<T>(T item, Stream stream, Type[] extraTypes)
        {
            XmlSerializer ser = CreateXmlSerializer<T>(extraTypes);
            ser.Serialize(stream, item);
        }

        /// <summary>
        /// A null extraTypes selects the single-type constructor. Both branches build a new
        /// serializer on every call.
        /// </summary>
        private static XmlSerializer CreateXmlSerializer<T>(Type[] extraTypes)
        {
            Type t = typeof(T);
            if (extraTypes == null)
            {
                return new XmlSerializer(t);
            }
            else
            {
                return new XmlSerializer(t, extraTypes);
            }
        }
        #endregion
    }
}

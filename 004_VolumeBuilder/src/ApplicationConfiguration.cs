/*
 * Keeps named string settings for the application and a per-camera list of them, and saves or
 * loads both as an XML fragment rooted at a Config element. General settings are registered with
 * AddSetting, then read and changed by name. Per-camera lists are built by
 * InitializeNumberOfCameras or by Read, and the camera methods and Write need one of those to have
 * run first. Lookups scan the list in order and return the first entry whose name matches.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Xml;
using System.IO;

namespace VolumeBuilder
{
    class ApplicationConfiguration
    {
        /// <summary>
        /// One named value; Value stays null until it is set or read from a file.
        /// </summary>
        class Setting
        {
            public string Name;
            public string Value;
        }

        /// <summary>
        /// General settings in the order they were added; Read appends names it has not seen
        /// before.
        /// </summary>
        List<Setting> m_Settings = new List<Setting>();

        /// <summary>
        /// One inner list per camera, indexed by camera number; null until
        /// InitializeNumberOfCameras, or a Read of an existing file, creates it.
        /// </summary>
        List<List<Setting>> m_CameraSettings;

        /// <summary>
        /// Names are not checked for duplicates, and a second entry with the same name is never
        /// found, because lookups stop at the first match.
        /// </summary>
        public void AddSetting(string Name)
        {
            Setting set = new Setting();
            set.Name = Name;
            set.Value = null;
            m_Settings.Add(set);
        }

        Setting FindSetting(string Name)
        {
            foreach (Setting setting in m_Settings)
            {
                if (setting.Name == Name)
                    return setting;
            }
            return null;
        }

        /// <summary>
        /// A null result means either that the name is unknown or that its value was never set.
        /// </summary>
        public string GetSetting(string Name)
        {
            Setting set = FindSetting(Name);
            if (set != null) return set.Value;
            return null;
        }

        /// <summary>
        /// Only names already added or read can change; a value for an unknown name is dropped
        /// without error.
        /// </summary>
        public void SetSetting(string Name, string Value)
        {
            Setting set = FindSetting(Name);
            if (set != null) set.Value = Value;
        }

        /// <summary>
        /// Replaces any earlier camera lists. For example, (2, "Type", "Focal") gives two lists,
        /// each holding Type and Focal with null values; with no properties, each camera list is
        /// empty.
        /// </summary>
        public void InitializeNumberOfCameras(int nCameras, params string[] Properties)
        {
            m_CameraSettings = new List<List<Setting>>();
            for (int i = 0; i < nCameras; ++i)
            {
                m_CameraSettings.Add(new List<Setting>());
                foreach (string property in Properties)
                {
                    Setting set = new Setting();
                    set.Name = property;
                    set.Value = null;
                    m_CameraSettings[i].Add(set);
                }
            }
        }

        /// <summary>
        /// Throws a NullReferenceException while the camera lists have never been created.
        /// </summary>
        public int GetNumberOfCameras()
        {
            return m_CameraSettings.Count;
        }

        /// <summary>
        /// An iCamera outside 0 to count minus one throws from the list indexer before any name is
        /// compared.
        /// </summary>
        Setting FindCameraSetting(int iCamera, string Name)
        {
            foreach (Setting setting in m_CameraSettings[iCamera])
            {
                if (Name == setting.Name)
                    return setting;
            }
            return null;
        }

        /// <summary>
        /// Unlike GetSetting, an unknown name throws here; a known name that was never set still
        /// returns null.
        /// </summary>
        public string GetCameraSetting(int iCamera, string Name)
        {
            Setting set = FindCameraSetting(iCamera, Name);
            if (set == null)
                throw new Exception("Invalid setting name");
            return set.Value;
        }

        public void SetCameraSetting(int iCamera, string Name, string Value)
        {
            Setting set = FindCameraSetting(iCamera, Name);
            if (set == null)
                throw new Exception("Invalid setting name");
            set.Value = Value;
        }
        
        /// <summary>
        /// A missing file leaves all settings unchanged. Otherwise camera settings are cleared, but
        /// general settings read from the file set the value of any entry already added with the
        /// same name, and are appended otherwise. Returns whether the
        /// file was read.
        /// </summary>
        public bool Read(string FileName)
        {
            if (File.Exists(FileName) == false)
                return false;

            // The camera count now follows the file, and camera names are not checked against
            // InitializeNumberOfCameras. If parsing fails, these lists keep only the Camera
            // elements completed before the error.
            m_CameraSettings = new List<List<Setting>>();


            XmlReader xmlr = null;

            XmlDocument xmlDoc = new XmlDocument();

            try
            {
                XmlReaderSettings xmlSettings = new XmlReaderSettings();
                xmlSettings.ConformanceLevel = ConformanceLevel.Fragment;

                xmlr = XmlReader.Create(FileName);

                // The first node in the file is taken as the root and its children are visited;
                // children with other names are skipped.
                XmlNode configNode = xmlDoc.ReadNode(xmlr);

                foreach (XmlNode n in configNode.ChildNodes)
                {
                    if (n.Name == "Camera")
                    {
                        List<Setting> setting_list = new List<Setting>();

                        foreach (XmlNode child in n.ChildNodes)
                        {
                            if (child.Name == "Setting")
                            {
                                Setting setting = new Setting();

                                // A Setting without a name or value attribute throws here, which
                                // ends the read through the catch block.
                                setting.Name = child.Attributes["name"].Value;
                                setting.Value = child.Attributes["value"].Value;

                                setting_list.Add(setting);
                            }
                        }

                        m_CameraSettings.Add(setting_list);
                    }
                    else if (n.Name == "Setting")
                    {
                        Setting setting = new Setting();

                        setting.Name = n.Attributes["name"].Value;
                        setting.Value = n.Attributes["value"].Value;

                        // When the file repeats a name, the first occurrence is appended and later
                        // ones overwrite it, so the last value wins.
                        Setting existing = FindSetting(setting.Name);
                        if (existing != null) existing.Value = setting.Value;
                        else m_Settings.Add(setting);
                    }
                }
            }
            catch (Exception ex)
            {
                // General settings applied before the error keep their new values.
                MessageBox.Show("Error parsing config file: " + ex.Message);
                return false;
            }
            finally
            {
                // Close the XmlReader
                if (xmlr != null) xmlr.Close();
            }
            return true;
        }

        /// <summary>
        /// Overwrites the file, writing the camera lists first and the general settings after them;
        /// Read accepts either order.
        /// </summary>
        public void Write(string FileName)
        {
            XmlWriter writer = null;

            try
            {
                XmlWriterSettings ws = new XmlWriterSettings();
                ws.ConformanceLevel = ConformanceLevel.Fragment;
                ws.Indent = true;

                writer = XmlWriter.Create(FileName, ws);
                writer.WriteStartElement("Config");

                foreach (List<Setting> camera_setting_list in m_CameraSettings)
                {
                    writer.WriteStartElement("Camera");

                    // An unset camera value comes back as an empty string rather than null after a
                    // later Read.
                    foreach (Setting setting in camera_setting_list)
                    {
                        writer.WriteStartElement("Setting");
                        writer.WriteAttributeString("name", setting.Name);
                        // A setting whose value is still null is written with an empty value, so
                        // each camera keeps all of its property names.
                        writer.WriteAttributeString("value", setting.Value ?? string.Empty);
                        writer.WriteEndElement();
                    }

                    writer.WriteEndElement();
                }

                foreach (Setting setting in m_Settings)
                {
                    // Unset general settings are not written, so a later Read leaves those entries
                    // with whatever value they hold at that point.
                    if (setting.Value == null) continue;
                    writer.WriteStartElement("Setting");
                    writer.WriteAttributeString("name", setting.Name);
                    writer.WriteAttributeString("value", setting.Value);
                    writer.WriteEndElement();
                }

                writer.WriteEndElement();

                writer.Flush();

                writer.Close();

            }
            catch (Exception ex)
            {
                // Errors, including failure to create the file, are shown to the user and not
                // rethrown, so the caller gets no sign of success or failure.
                MessageBox.Show("Error writing config file: " + ex.Message);
            }
            finally
            {
                // Close the XmlWriter
                if (writer != null) writer.Close();
            }
        }
    }

}

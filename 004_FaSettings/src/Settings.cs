using System;
using System.IO;
using System.Xml;
using FaSettings.UserStorage;

namespace FaSettings
{
    /// <summary>
    /// Класс, позвляющий получить более удобный доступ к настройкам починенным в файле настроек
    /// </summary>
    public class Settings
    {
        /// <summary>
        /// Полный путь к папке, в которой храняться используемые этой учетной записью Ixralio Финанализа словари, настройки и
        /// файлы по работе с компанией
        /// </summary>
        public string USPATH
        {
            get => _usPath;

            set
            {
                // Empty or non-existent folders are ignored silently; the previous path stays.
                if (string.IsNullOrEmpty(value) || !Directory.Exists(value))
                {
                    return;
                }

                _usPath = value;
            }
        }

        public XmlDocument GetSettingsFileDocument => _settingsFileDocument;

        public static Settings Instance => _instance ?? (_instance = new Settings());

        public Settings()
        {
            string usPath = GetFieldFromSettingsFile(UserStorageController.XML_NAME_USPATH);

            // Unlike the setter, the fallback folder is not checked for existence.
            _usPath = string.IsNullOrEmpty(usPath) ? UserStorageController.GetOldPath() : usPath;
        }

        private readonly XmlDocument _settingsFileDocument = new XmlDocument();
        private const string DEFAULT_SETTINGS_CONFIG = "EvvoTo\\FA\\settings.config";

        private static Settings _instance;
        private string _usPath;

        private string GetFieldFromSettingsFile(string field)
        {
            try
            {
                // A missing file, bad XML or unset APPDATA is caught below and yields an empty
                // string.
                GetSettingsFileDocument?.Load(GetSettingsXmlPath());
                // Only the first element with this tag counts; none gives an empty string.
                return GetSettingsFileDocument?.GetElementsByTagName(field)?[0]?.InnerText ?? string.Empty;
            }
            catch 
            {
                return string.Empty;
            }
        }

        private static string GetSettingsXmlPath() =>
            Path.Combine(Environment.GetEnvironmentVariable("APPDATA"), DEFAULT_SETTINGS_CONFIG);
    }
}

using System;
using System.IO;

namespace FaSettings.UserStorage
{
    /// <summary>
    /// Контроллер для поиска каталога для хранения пользовательской информации
    /// </summary>
    internal class UserStorageController
    {
        public const string XML_NAME_USPATH = "USPATH";

        /// <summary>
        /// Default folder, used when settings.config gives no USPATH; it is not created here.
        /// </summary>
        public static string GetOldPath() => Path.Combine(Environment.GetEnvironmentVariable("Public"), "Documents",
            "Ixralio Финанализ");
    }
}

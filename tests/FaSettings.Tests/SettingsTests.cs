using System;
using System.IO;
using Xunit;

namespace FaSettings.Tests
{
    // The FA user storage folder, read from %APPDATA%\EvvoTo\FA\settings.config, with its fallback.
    public class SettingsTests
    {
        private static string NewTempDir()
        {
            var dir = Path.Combine(Path.GetTempPath(), "fasettings-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            return dir;
        }

        [Fact]
        public void Uspath_ComesFromTheSettingsFile()
        {
            var appData = NewTempDir();
            var store = NewTempDir();
            Directory.CreateDirectory(Path.Combine(appData, "EvvoTo", "FA"));
            File.WriteAllText(Path.Combine(appData, "EvvoTo", "FA", "settings.config"),
                "<settings><USPATH>" + store + "</USPATH></settings>");
            Environment.SetEnvironmentVariable("APPDATA", appData);

            Assert.Equal(store, new Settings().USPATH);
        }

        [Fact]
        public void Uspath_FallsBackToPublicDocuments_AndIgnoresAMissingFolder()
        {
            var appData = NewTempDir();
            var pub = NewTempDir();
            Environment.SetEnvironmentVariable("APPDATA", appData);
            Environment.SetEnvironmentVariable("Public", pub);

            var settings = new Settings();
            var fallback = Path.Combine(pub, "Documents", "Ixralio Финанализ");
            Assert.Equal(fallback, settings.USPATH);

            settings.USPATH = Path.Combine(pub, "no-such-folder");
            Assert.Equal(fallback, settings.USPATH);
        }
    }
}

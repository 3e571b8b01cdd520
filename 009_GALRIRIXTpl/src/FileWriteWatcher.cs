/*
 * Polls one file's last-write time and raises FileWasChanged when it is newer than the last
 * reaction, sleeping millisecondsToPause (200 ms by default) between checks until StopWatch is
 * set.
 */
using System;
using System.Threading;
using System.IO;

namespace GALRIRIX.Tpl
	{
	public class FileWriteWatcher {
		public int millisecondsToPause = defaultMillisecondsToPause;
		const int defaultMillisecondsToPause = 200;

		public bool StopWatch;
		public event EventHandler FileWasChanged;

		private string m_FileToWatchPath;
		private DateTime m_LastReactTime;

		public FileWriteWatcher(string file_path) {
			m_LastReactTime = DateTime.MinValue;
			m_FileToWatchPath = file_path;
		}

		public void SafeUpdate() {
			FileInfo fileInfo = new FileInfo(m_FileToWatchPath);
			// The reaction time starts at DateTime.MinValue, so the first check fires. Afterwards
			// it stores the current time rather than the file's time.
			if (fileInfo.LastWriteTime > m_LastReactTime) {
				m_LastReactTime = DateTime.Now;
				if (FileWasChanged != null)
					FileWasChanged(this, EventArgs.Empty);
			}
		}

		private void WatchLoop() {
			while (!StopWatch) {
				SafeUpdate();
				Thread.Sleep(millisecondsToPause);
			}
		}
	}
}

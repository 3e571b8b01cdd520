using System;

namespace GALRIRIX.ReportLib
{
	/// <summary>Arguments of GenerationInit/GenerationUpdate: the number of steps registered or added.</summary>
	public class GenerationEventArgs : EventArgs
	{
		public GenerationEventArgs(int steps)
		{
			Steps = steps;
		}

		public int Steps { get; private set; }
	}
}

namespace GALRIRIX.ReportLib
{
	/// <summary>
	/// The editors' Marshal.ReleaseComObject: releases a COM wrapper, and leaves alone an Office object that is no
	/// COM object (Mono runs without COM and with the managed Office stand-ins, where the real call throws).
	/// </summary>
	internal static class Marshal
	{
		public static int ReleaseComObject(object o)
		{
			return System.Runtime.InteropServices.Marshal.IsComObject(o) ? System.Runtime.InteropServices.Marshal.ReleaseComObject(o) : 0;
		}
	}
}

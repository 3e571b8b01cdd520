namespace GALRIRIX.AMANG.UI.SBankrupsy
{
    /// <summary>
    /// The document writers' Marshal.ReleaseComObject (001's and 002's): releases a COM wrapper and leaves alone a
    /// Word object that is no COM object (Mono runs without COM, with the managed Word stand-in, where the real call
    /// throws).
    /// </summary>
    public static class Marshal
    {
        public static int ReleaseComObject(object o)
        {
            return System.Runtime.InteropServices.Marshal.IsComObject(o) ? System.Runtime.InteropServices.Marshal.ReleaseComObject(o) : 0;
        }
    }
}

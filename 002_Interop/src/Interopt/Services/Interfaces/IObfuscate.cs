namespace Interopt.Services.Interfaces
{
    /// <summary>Marker for classes whose members the page's script calls by name (kept as named).</summary>
    public interface IObfuscate
    {
    }
}

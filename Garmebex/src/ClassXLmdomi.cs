namespace Garmebex
{
    /// <summary>
    /// Created by the e-file screens' module (ModuleEF.vb) beside the other XML writers; no code
    /// calls a member of it, so it holds none.
    /// </summary>
    public class ClassXLmdomi
    {
    }
}

namespace automlib
{
    /// <summary>Created by the e-file screens' module (dd); no member of it is used.</summary>
    public class Classdatahandler
    {
    }

    /// <summary>Created by the e-file screens' module (yuomemxf); no member of it is used.</summary>
    public class Class1enviadordataaaaaa
    {
    }
}

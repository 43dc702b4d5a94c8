/*
 * Exposes the an1v1 array field as the datasV property.
 */
namespace GarveMex
{
    public partial class Classincentivoindustria
    {
        public string[] datasV
        {
            get
            {
                return an1v1;
            }
            set
            {
                // Stores the caller's array reference, not a copy; null is accepted too.
                an1v1 = value;
            }
        }	
    }
}

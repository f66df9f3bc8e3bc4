/*
 * Pairs a private value string with a display string, both set by the constructor.
 */
namespace Belvebex
{
    public class Combo
    {
        private string value{ get; set;}
        private string display{ get; set;}

        public Combo(string _value, string _display)
        {
            this.value = _value;
            this.display = _display;
        }
    }
}

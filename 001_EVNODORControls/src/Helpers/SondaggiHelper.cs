/*
 * Plain holder of metres, days and shifts for four directions (north, south, east-south and
 * east-north); it has no logic, and every value starts at zero.
 */
namespace EVNODOR.Controls.Helpers
{
    public class SondaggiHelper
    {
        public double MetriNord { get; set; }
        public double GiorniNord { get; set; }
        public double TurniNord { get; set; }

        public double MetriSud { get; set; }
        public double GiorniSud { get; set; }
        public double TurniSud { get; set; }

        public double MetriEstSud { get; set; }
        public double GiorniEstSud { get; set; }
        public double TurniEstSud { get; set; }

        public double MetriEstNord { get; set; }
        public double GiorniEstNord { get; set; }
        public double TurniEstNord { get; set; }
    }
}

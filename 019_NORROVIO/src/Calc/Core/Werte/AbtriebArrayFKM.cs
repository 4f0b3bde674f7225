using NORROVIO.DriveControl.Entities;
using NORROVIO.EventManagement;


namespace NORROVIO.Calc.Core.Werte
{
    public struct AbtriebArrayFKM
    {
        public string Br { get; set; }
        public int Bg { get; set; }
        public string AbW { get; set; }
        public string AbF { get; set; }
        public double La { get; set; }
        public double Lb { get; set; }
        public double L3 { get; set; }
        public double Dr { get; set; }
        public string Material { get; set; }
        public string StateBearingB { get; set; }
        public double SupportDistanceBearingB { get; set; }
        public double Kerbe_1_KerbID { get; set; }
        public double Kerbe_2_KerbID { get; set; }
        public double Kerbe_3_KerbID { get; set; }
        public KerbeFKM[] Kerben { get; set; }
        public double R_zd { get; set; }
        public double R_b { get; set; }
        public double R_t { get; set; }
        public double R_s { get; set; }

        static AbtriebArrayFKM()
        {
            ModularEvent.HandleSegmentedMapper();
        }
    }
}

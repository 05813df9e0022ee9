using System;

namespace DNV_C205_VIV
{
    /// <summary>
    /// One tubular member checked for vortex induced vibration in air, DNV-RP-C205 section 9.5.
    /// Input in the units of the member table: lengths in mm, densities in kg/m3, wind speed in
    /// m/s, kinematic viscosity in m2/s, damping as a fraction of critical.
    /// The steel diameter gives the stiffness (I); the outer diameter D = Ø + 2.Tcoating gives
    /// U*, Re* and Ks, as the form's notes say.
    /// </summary>
    public class cMemberVIV
    {
        // Young's modulus of steel (N/mm2), as used across the project.
        private const double E_Young = 210000;

        // 9.5.4.8: at or above this stability parameter the cross-flow response of a circular
        // member in air dies out, so VIV need not be considered whatever the wind speed.
        private const double Ks_Limit = 16;

        public int ID { get; set; }
        public string Description { get; set; }

        public double Length { get; set; }       // mm
        public double Diameter { get; set; }     // Ø, steel outside diameter (mm)
        public double T_wall { get; set; }       // mm
        public double T_coating { get; set; }    // mm
        public double DensityCoat { get; set; }  // kg/m3
        public double K_freq { get; set; }       // end condition factor: 22.4, 15.4 or 9.9

        public double WindV { get; set; }        // U (m/s)
        public double Strouhal { get; set; }
        public double DensityAir { get; set; }   // kg/m3
        public double KinematicV { get; set; }   // m2/s
        public double DensitySteel { get; set; } // kg/m3
        public double DampingRatio { get; set; } // fraction of critical

        public double Mass_metre { get; private set; }  // kg/m, steel plus coating
        public double Frequency { get; private set; }   // f1 (Hz)
        public double Ustar { get; private set; }       // U* = f1.D/St (m/s)
        public double U11_Ustar { get; private set; }   // U/U*
        public double Re_star { get; private set; }     // Re at U*
        public double Ks_star { get; private set; }     // stability parameter
        public string S_9548_Result { get; private set; }
        public bool S_9548_Bool { get; private set; }

        public void CalculateResults()
        {
            double phi = Diameter / 1000;                        // m
            double d_in = (Diameter - 2 * T_wall) / 1000;        // m
            double D = (Diameter + 2 * T_coating) / 1000;        // m
            double L = Length / 1000;                            // m

            double areaSteel = Math.PI / 4 * (phi * phi - d_in * d_in);
            double areaCoat = Math.PI / 4 * (D * D - phi * phi);
            Mass_metre = DensitySteel * areaSteel + DensityCoat * areaCoat;

            double I = Math.PI / 64 * (Math.Pow(phi, 4) - Math.Pow(d_in, 4));  // m4
            double EI = E_Young * 1E6 * I;                                       // Nm2

            // f1 = K/(2.pi).sqrt(EI/(m.L^4))
            Frequency = K_freq / (2 * Math.PI) * Math.Sqrt(EI / (Mass_metre * Math.Pow(L, 4)));

            // 9.5.4.7: the wind speed at which vortex shedding locks on to the first mode.
            Ustar = Frequency * D / Strouhal;
            U11_Ustar = WindV / Ustar;
            Re_star = Ustar * D / KinematicV;

            // Ks = 2.m.(2.pi.ξ)/(ρ.D^2)
            Ks_star = 4 * Math.PI * Mass_metre * DampingRatio / (DensityAir * D * D);

            // 9.5.4.8
            S_9548_Bool = Ks_star >= Ks_Limit;
            if (S_9548_Bool)
                S_9548_Result = "OK";
            else if (U11_Ustar < 1)
                S_9548_Result = "F, but U<U*";
            else
                S_9548_Result = "FAIL";
        }
    }
}

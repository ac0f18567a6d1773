/*
 * Carries the description of one constraint from a plugin to the host through
 * IHost.PlugInConstraintAdd. Each property only reads or writes its own private field, with no
 * validation and no link between properties, so a caller can fill the object in any order before
 * passing it on. The constructor sets nothing, so booleans start false and strings start null.
 */
namespace SEFITPlugInAPI
{
    // this input class is auxiliary to PlugInConstraintAdd
    public class geoConstraint
    {
        string constraintName;
        /// <summary>
        /// True means convex and false concave, so the default false reads as concave until it is
        /// set.
        /// </summary>
        bool costraintIsConvex; // Convex or Concave
        bool constraintIsOneSided;
        /// <summary>
        /// Any string is accepted here, including null or a value outside the four listed.
        /// </summary>
        string constraintOneSideness; // LT, GT, LE, GE
        bool constraintIsGlobal;
        string constraintFormula;

        /// <summary>
        /// The e1 to e3 strings are tied to this flag only by convention: changing it neither
        /// clears nor checks them.
        /// </summary>
        bool constraintHasEnergy;
        string constraintE1;
        string constraintE2;
        string constraintE3;

        /// <summary>
        /// Same pairing as the energy group: c1 to c3 keep whatever was stored, whether this flag
        /// is true or false.
        /// </summary>
        bool constraintHasContent;
        string constraintC1;
        string constraintC2;
        string constraintC3;

        public geoConstraint() { }

        public string name
        {
            get { return constraintName; }
            set { constraintName = value; }
        }
        public bool isConvex
        {
            get { return costraintIsConvex; }
            set { costraintIsConvex = value; }
        }
        public bool isOnesided
        {
            get { return constraintIsOneSided; }
            set { constraintIsOneSided = value; }
        }
        public string onesideness // LT, GT, LE, GE
        {
            get { return constraintOneSideness; }
            set { constraintOneSideness = value; }
        }
        public bool isGlobal
        {
            get { return constraintIsGlobal; }
            set { constraintIsGlobal = value; }
        }
        public string formula
        {
            get { return constraintFormula; }
            set { constraintFormula = value; }
        }

        public bool hasEnergy
        {
            get { return constraintHasEnergy; }
            set { constraintHasEnergy = value; }
        }
        public string e1
        {
            get { return constraintE1; }
            set { constraintE1 = value; }
        }
        public string e2
        {
            get { return constraintE2; }
            set { constraintE2 = value; }
        }
        public string e3
        {
            get { return constraintE3; }
            set { constraintE3 = value; }
        }

        public bool hasContent
        {
            get { return constraintHasContent; }
            set { constraintHasContent = value; }
        }
        public string c1
        {
            get { return constraintC1; }
            set { constraintC1 = value; }
        }
        public string c2
        {
            get { return constraintC2; }
            set { constraintC2 = value; }
        }
        public string c3
        {
            get { return constraintC3; }
            set { constraintC3 = value; }
        }
    }
}

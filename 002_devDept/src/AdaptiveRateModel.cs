/// <summary>
/// Tracks a probability on a scale where 8192 means certainty, computed as Weight over TotalWeight;
/// Reset starts it at one half, and each Update grows TotalWeight by Step, which rises by a quarter
/// per call up to 64.
/// </summary>
sealed class AdaptiveRateModel
{
    internal uint Step;
    internal uint Threshold;
    internal uint Probability;
    internal uint Weight;
    internal uint TotalWeight;

    #region Constructors
    public AdaptiveRateModel()
    {
        Reset();
    }
    #endregion

    #region Methods

    public int Reset()
    {
        Weight = 1;
        TotalWeight = 2;
        Probability = 4096;
        Step = Threshold = 4;
        return 0;
    }

    internal void Update()
    {
        if ((TotalWeight += Step) > 8192)
        {
            TotalWeight = (TotalWeight + 1) >> 1;
            Weight = (Weight + 1) >> 1;
            if (Weight == TotalWeight) TotalWeight++;
        }

        // Dividing 2^31 by TotalWeight and then shifting right by 18 gives Weight * 8192 /
        // TotalWeight; after Reset, one Update makes TotalWeight 6 and Probability 1365.
        uint scale = unchecked (2147483648/TotalWeight);

        Probability = (Weight * scale) >> 18;
        Step = (5 * Step) >> 2;
        if (Step > 64)
            Step = 64;
        Threshold = Step;
    }

    #endregion
}

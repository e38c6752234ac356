/*
 * A price adjustment with an int Type code plus both Rate and Amount.
 */
using System;

namespace RallaDor.RestModels.Request.SubModels
{
    public class PriceEffect
    {
        public int Type { get; set; }

        public double Rate { get; set; }

        public double Amount { get; set; }
    }
}

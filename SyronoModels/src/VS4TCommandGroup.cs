/*
 * Plain data holder for a group with alias, names, sort key and show flag, holding one collection
 * of VS4TCommand and one of VS4TParameter objects.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TCommandGroup
    {
        public VS4TCommandGroup()
        {
            // Both sets start empty, so callers can add without a null check, though the public
            // setters can still replace them.
            this.VS4TCommand = new HashSet<VS4TCommand>();
            this.VS4TParameter = new HashSet<VS4TParameter>();
        }

        public string TCmGAlias { get; set; }
        public string TCmGName { get; set; }
        public string TCmGName2 { get; set; }
        public Nullable<float> TCmGSort { get; set; }
        public Nullable<short> TCmGShow { get; set; }
        public string TCmgShell { get; set; }
        public Nullable<short> TCmGFlag1 { get; set; }
        public Nullable<short> TCmGFlag2 { get; set; }
        public Nullable<System.DateTime> TCmGFlag3 { get; set; }

        public virtual ICollection<VS4TCommand> VS4TCommand { get; set; }
        public virtual ICollection<VS4TParameter> VS4TParameter { get; set; }
    }
}

/*
 * Maps rows of the dbo.VS4TSO2 table onto a LINQ to SQL entity class. Each public property is
 * bound to one column through ColumnAttribute and stores its value in a private backing field.
 * TSO2TSODNo and TSO2Ln together form the composite primary key. Every setter first compares the
 * incoming value with the field and does nothing when they are equal. Otherwise it raises
 * PropertyChanging, assigns the field, and then raises PropertyChanged with the property name. A
 * DataContext that tracks the object can then record the original values before they are
 * overwritten.
 */
namespace Syrono.Cloud.dbContext
{
	using System.Data.Linq;
	using System.Data.Linq.Mapping;
	using System.Data;
	using System.Linq.Expressions;
	using System.ComponentModel;
	using System;

    /// <summary>
    /// The table name includes the dbo schema, so queries built from this type address that schema
    /// explicitly. Only members carrying ColumnAttribute are read from or written to the table.
    /// </summary>
    [global::System.Data.Linq.Mapping.TableAttribute(Name="dbo.VS4TSO2")]
    public class VS4TSO2 : INotifyPropertyChanging, INotifyPropertyChanged
    {
        
        /// <summary>
        /// This single static instance is shared by every object and every property. As a result,
        /// PropertyChanging handlers never learn which property is about to change; only
        /// PropertyChanged carries the name.
        /// </summary>
        private static PropertyChangingEventArgs emptyChangingEventArgs = new PropertyChangingEventArgs(String.Empty);
        
        /// <summary>
        /// Each ColumnAttribute names its backing field in Storage. LINQ to SQL writes that field
        /// directly when it loads rows, so materialization bypasses the setters and raises no
        /// events.
        /// </summary>
        private string _TSO2TSODNo;
        
        /// <summary>
        /// As a value type this starts at 0 until set or loaded. It is the second half of the
        /// composite key with TSO2TSODNo.
        /// </summary>
        private short _TSO2Ln;
        
        private string _TSO2Down;
        
        /// <summary>
        /// Nullable because the Money column allows NULL; a null here is read from and written as
        /// SQL NULL.
        /// </summary>
        private System.Nullable<decimal> _TSO2DownAmount;
        
        private string _TSO2InterestRate;
        
        private System.Nullable<int> _TSO2InterestType;
        
        private System.Nullable<short> _TSO2Period;
        
        private System.Nullable<short> _TSO2PeriodType;
        
        private System.Nullable<decimal> _TSO2PeriodAmount;
        
        private System.Nullable<short> _TSO2Flag1;
        
        private System.Nullable<short> _TSO2Flag2;
        
        private System.Nullable<System.DateTime> _TSO2Flag3;
        
        private string _TSO2ParkNo;
        
        private string _TSO2CardNo;
        
        private string _TSO2TCntNo;
        
        private string _TSO2TAPNCode;
        
        private string _TSO2TAPUCode;
        
        private string _TSO2TAPNCode2;
        
        private string _TSO2GuideText;
        
        private string _TSO2TNalCode;

        /// <summary>
        /// LINQ to SQL needs a parameterless constructor to build objects from query results. All
        /// fields keep their defaults: null for strings and nullables, 0 for the key short.
        /// </summary>
        public VS4TSO2()
        {
        }
        
		#region 屬性設定
        /// <summary>
        /// The row key is NOT NULL and limited to 30 characters. CanBeNull=false tells LINQ to SQL
        /// that null is not an acceptable value, even though the setter itself accepts it.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2TSODNo", DbType="NVarChar(30) NOT NULL", CanBeNull=false, IsPrimaryKey=true)]
        public string TSO2TSODNo
        {
            get
            {
                return this._TSO2TSODNo;
            }
            set
            {
                // String != compares contents ordinally. Assigning "A" over an existing "A"
                // therefore raises no events and leaves the entity looking unchanged to any
                // tracker.
                if ((this._TSO2TSODNo != value))
                {
                    // PropertyChanging must fire while the old value is still in the field, so a
                    // listener can copy it. Swapping these two lines would hand listeners the new
                    // value as the original.
                    this.SendPropertyChanging();
                    this._TSO2TSODNo = value;
                    this.SendPropertyChanged("TSO2TSODNo");
                }
            }
        }
        
        /// <summary>
        /// No CanBeNull is needed here: a short cannot hold null, which matches SmallInt NOT NULL.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2Ln", DbType="SmallInt NOT NULL", IsPrimaryKey=true)]
        public short TSO2Ln
        {
            get
            {
                return this._TSO2Ln;
            }
            set
            {
                if ((this._TSO2Ln != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2Ln = value;
                    this.SendPropertyChanged("TSO2Ln");
                }
            }
        }
        
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2Down", DbType="NVarChar(30)")]
        public string TSO2Down
        {
            get
            {
                return this._TSO2Down;
            }
            set
            {
                if ((this._TSO2Down != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2Down = value;
                    this.SendPropertyChanged("TSO2Down");
                }
            }
        }
        
        /// <summary>
        /// Money columns map to decimal, wrapped in Nullable because this column allows NULL.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2DownAmount", DbType="Money")]
        public System.Nullable<decimal> TSO2DownAmount
        {
            get
            {
                return this._TSO2DownAmount;
            }
            set
            {
                // Lifted nullable comparison treats null and 0 as different. Setting 0 over null
                // raises both events, while setting null over null raises none.
                if ((this._TSO2DownAmount != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2DownAmount = value;
                    this.SendPropertyChanged("TSO2DownAmount");
                }
            }
        }
        
        /// <summary>
        /// The interest rate is held as text of up to 30 characters, not as a number, so any
        /// arithmetic on it needs an explicit conversion.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2InterestRate", DbType="NVarChar(30)")]
        public string TSO2InterestRate
        {
            get
            {
                return this._TSO2InterestRate;
            }
            set
            {
                if ((this._TSO2InterestRate != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2InterestRate = value;
                    this.SendPropertyChanged("TSO2InterestRate");
                }
            }
        }
        
        /// <summary>
        /// Nullable int; a null here means the column holds NULL rather than any numeric type code.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2InterestType", DbType="Int")]
        public System.Nullable<int> TSO2InterestType
        {
            get
            {
                return this._TSO2InterestType;
            }
            set
            {
                if ((this._TSO2InterestType != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2InterestType = value;
                    this.SendPropertyChanged("TSO2InterestType");
                }
            }
        }
        
        /// <summary>
        /// Period, its type, and its amount are three independent nullable columns; the setters do
        /// not check them against one another.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2Period", DbType="SmallInt")]
        public System.Nullable<short> TSO2Period
        {
            get
            {
                return this._TSO2Period;
            }
            set
            {
                if ((this._TSO2Period != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2Period = value;
                    this.SendPropertyChanged("TSO2Period");
                }
            }
        }
        
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2PeriodType", DbType="SmallInt")]
        public System.Nullable<short> TSO2PeriodType
        {
            get
            {
                return this._TSO2PeriodType;
            }
            set
            {
                if ((this._TSO2PeriodType != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2PeriodType = value;
                    this.SendPropertyChanged("TSO2PeriodType");
                }
            }
        }
        
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2PeriodAmount", DbType="Money")]
        public System.Nullable<decimal> TSO2PeriodAmount
        {
            get
            {
                return this._TSO2PeriodAmount;
            }
            set
            {
                if ((this._TSO2PeriodAmount != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2PeriodAmount = value;
                    this.SendPropertyChanged("TSO2PeriodAmount");
                }
            }
        }
        
        /// <summary>
        /// TSO2Flag1 and TSO2Flag2 are nullable SmallInt columns; the setter accepts any short or
        /// null without range checks.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2Flag1", DbType="SmallInt")]
        public System.Nullable<short> TSO2Flag1
        {
            get
            {
                return this._TSO2Flag1;
            }
            set
            {
                if ((this._TSO2Flag1 != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2Flag1 = value;
                    this.SendPropertyChanged("TSO2Flag1");
                }
            }
        }
        
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2Flag2", DbType="SmallInt")]
        public System.Nullable<short> TSO2Flag2
        {
            get
            {
                return this._TSO2Flag2;
            }
            set
            {
                if ((this._TSO2Flag2 != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2Flag2 = value;
                    this.SendPropertyChanged("TSO2Flag2");
                }
            }
        }
        
        /// <summary>
        /// Despite the name, this holds a nullable DateTime column. Equality uses DateTime
        /// comparison, so a value differing only in ticks still counts as a change.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2Flag3", DbType="DateTime")]
        public System.Nullable<System.DateTime> TSO2Flag3
        {
            get
            {
                return this._TSO2Flag3;
            }
            set
            {
                if ((this._TSO2Flag3 != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2Flag3 = value;
                    this.SendPropertyChanged("TSO2Flag3");
                }
            }
        }
        
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2ParkNo", DbType="NVarChar(30)")]
        public string TSO2ParkNo
        {
            get
            {
                return this._TSO2ParkNo;
            }
            set
            {
                if ((this._TSO2ParkNo != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2ParkNo = value;
                    this.SendPropertyChanged("TSO2ParkNo");
                }
            }
        }
        
        /// <summary>
        /// At 15 characters this column is narrower than most text columns here. The setter stores
        /// whatever string it receives without shortening it.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2CardNo", DbType="NVarChar(15)")]
        public string TSO2CardNo
        {
            get
            {
                return this._TSO2CardNo;
            }
            set
            {
                if ((this._TSO2CardNo != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2CardNo = value;
                    this.SendPropertyChanged("TSO2CardNo");
                }
            }
        }
        
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2TCntNo", DbType="NVarChar(30)")]
        public string TSO2TCntNo
        {
            get
            {
                return this._TSO2TCntNo;
            }
            set
            {
                if ((this._TSO2TCntNo != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2TCntNo = value;
                    this.SendPropertyChanged("TSO2TCntNo");
                }
            }
        }
        
        /// <summary>
        /// TSO2TAPNCode and TSO2TAPNCode2 are separate columns with the same width; setting one
        /// never touches the other.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2TAPNCode", DbType="NVarChar(30)")]
        public string TSO2TAPNCode
        {
            get
            {
                return this._TSO2TAPNCode;
            }
            set
            {
                if ((this._TSO2TAPNCode != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2TAPNCode = value;
                    this.SendPropertyChanged("TSO2TAPNCode");
                }
            }
        }
        
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2TAPUCode", DbType="NVarChar(30)")]
        public string TSO2TAPUCode
        {
            get
            {
                return this._TSO2TAPUCode;
            }
            set
            {
                if ((this._TSO2TAPUCode != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2TAPUCode = value;
                    this.SendPropertyChanged("TSO2TAPUCode");
                }
            }
        }
        
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2TAPNCode2", DbType="NVarChar(30)")]
        public string TSO2TAPNCode2
        {
            get
            {
                return this._TSO2TAPNCode2;
            }
            set
            {
                if ((this._TSO2TAPNCode2 != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2TAPNCode2 = value;
                    this.SendPropertyChanged("TSO2TAPNCode2");
                }
            }
        }
        
        /// <summary>
        /// The widest text column in this mapping, at up to 100 characters.
        /// </summary>
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2GuideText", DbType="NVarChar(100)")]
        public string TSO2GuideText
        {
            get
            {
                return this._TSO2GuideText;
            }
            set
            {
                if ((this._TSO2GuideText != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2GuideText = value;
                    this.SendPropertyChanged("TSO2GuideText");
                }
            }
        }
        
        [global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSO2TNalCode", DbType="NVarChar(30)")]
        public string TSO2TNalCode
        {
            get
            {
                return this._TSO2TNalCode;
            }
            set
            {
                if ((this._TSO2TNalCode != value))
                {
                    this.SendPropertyChanging();
                    this._TSO2TNalCode = value;
                    this.SendPropertyChanged("TSO2TNalCode");
                }
            }
        }
        #endregion

        #region INotifyPropertyChanging, INotifyPropertyChanged 實作
        /// <summary>
        /// Raised before any mapped property changes. Subscribers receive the shared args instance
        /// with an empty name.
        /// </summary>
        public event PropertyChangingEventHandler PropertyChanging;
        
        /// <summary>
        /// Raised after a mapped property changes, carrying that property's name.
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;
        
        /// <summary>
        /// Virtual so a derived class can change or extend how the pre-change notification is sent.
        /// It is called by every setter just before assignment.
        /// </summary>
        protected virtual void SendPropertyChanging()
        {
            // With no subscribers the event field is null, so the notification is skipped instead
            // of throwing.
            if ((this.PropertyChanging != null))
            {
                this.PropertyChanging(this, emptyChangingEventArgs);
            }
        }
        
        /// <summary>
        /// Called by every setter after assignment, with the public property name as a literal
        /// string. Renaming a property without updating its literal would report the old name.
        /// </summary>
        protected virtual void SendPropertyChanged(String propertyName)
        {
            if ((this.PropertyChanged != null))
            {
                // Unlike PropertyChanging, this allocates fresh args on each call so that the
                // property name travels with the event.
                this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }
        #endregion

    }
}

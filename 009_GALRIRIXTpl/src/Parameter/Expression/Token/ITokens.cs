namespace GALRIRIX.Tpl.Parameter.Expression.Token {
    /// <summary>A name.</summary>
    public interface ILiteral : IToken {
    }

    /// <summary>An integer.</summary>
    public interface INumeral : IToken {
    }

    /// <summary>An operator character.</summary>
    public interface IOperator : IToken {
    }

    /// <summary>A quoted string.</summary>
    public interface IString : IToken {
    }
}

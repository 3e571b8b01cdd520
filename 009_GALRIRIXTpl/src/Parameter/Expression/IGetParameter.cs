namespace GALRIRIX.Tpl.Parameter.Expression {
    /// <summary>The current item of the context.</summary>
    public interface IGetCurrentParameter : IExpression {
    }

    /// <summary>The current item of the enclosing context ("^").</summary>
    public interface IGetPreviousParameter : IExpression {
    }

    /// <summary>The root parameter (".").</summary>
    public interface IGetRootParameter : IExpression {
    }
}

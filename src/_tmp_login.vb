' TEMPORARY placeholder so the build compiles; replaced by the real panels.
Class CDLoginPanel : Inherits UserControl : End Class
Class CDChangePWPanel : Inherits UserControl : End Class

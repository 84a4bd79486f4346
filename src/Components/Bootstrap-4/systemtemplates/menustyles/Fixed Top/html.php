<nav id="topbar" class="navbar navbar-expand-lg fixed-top navbar-__navbartextcolor bg-__navbarbgvariant">
	<a class="navbar-brand" href="<?php echo SITE_ADDR; ?>"><?php if (is_file(SITE_LOGO)) { ?><img class="site-logo mr-2" src="<?php echo SITE_ADDR . SITE_LOGO; ?>" alt="" height="30"><?php } ?><?php echo Html::escape(SITE_NAME); ?></a>
	<button class="navbar-toggler" type="button" data-toggle="collapse" data-target="#navbar-main" aria-controls="navbar-main" aria-expanded="false" aria-label="Menu">
		<span class="navbar-toggler-icon"></span>
	</button>
	<div class="collapse navbar-collapse" id="navbar-main">
		__menuincludestatementnavbartopleft
		__headernavbarnotlogin
		__menuincludestatementnavbartopright
	</div>
</nav>

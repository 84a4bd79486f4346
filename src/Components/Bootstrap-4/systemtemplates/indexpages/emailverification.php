<div class="container py-5">
	<div class="row justify-content-center">
		<div class="col-md-6">
			<div class="card card-body text-center">
				<?php if ($data['status'] == 'verified') { ?>
				<h4>Email address verified</h4>
				<p>Thank you: your email address has been verified.</p>
				<a class="btn btn-primary" href="<?php print_link('index/login'); ?>">Login</a>
				<?php } elseif ($data['status'] == 'invalid') { ?>
				<h4>Link not valid</h4>
				<p>This link is not valid or has expired. Sign in to ask for a new one.</p>
				<a class="btn btn-primary" href="<?php print_link('index/login'); ?>">Login</a>
				<?php } else { ?>
				<h4>Verify your email address</h4>
				<p>Please open the link sent to your email address. If you have not received it, ask for a new one.</p>
				<form method="post" action="<?php print_link('index/emailverification'); ?>">
					<input type="hidden" name="csrf_token" value="<?php echo Csrf::token(); ?>">
					<button type="submit" class="btn btn-primary">Send a new link</button>
				</form>
				<?php } ?>
			</div>
		</div>
	</div>
</div>
